' Moves device configuration between the form's parameter controls and a byte image of 16-bit
' registers, and fills the harmonic scope and THD charts from register reads. On a read,
' ConvertParametersToByte unpacks MBRdRegBuf into DK124_ConfigBuffer, then
' UpdateParametersGUIObjects(Read) lets each control load its slot. On a write,
' UpdateParametersGUIObjects(Write) stores the controls into that buffer, then
' ConvertParametersToInt packs it into MBWrRegBuf. Rows of DT_ParameterControls tie a control name
' to a buffer address, a type tag and a length. The harmonic routines share MBRdRegBuf with the
' parameter path: they clear it and refill it through SetMBVars and Glb_ReadHoldingRegister, so
' any parameter data it held is lost.
Imports D9001D.Module_DKM_411
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

#Region "Public data and Variable Definitions"

#End Region

#Region "Global Variables"

#End Region

    ''' <summary>
    ''' Writes a numeric control's value as two bytes at the address of every row whose column 7
    ''' equals the control's name. Byte 0 of IntToByte goes to vAddr and byte 1 to vAddr + 1, so a
    ''' name listed on two rows is written to both addresses.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)

        Dim ParameterControl As DK_MultiControls.DK_NumericUpDown
        Dim ParamCursor As DataRow
        Dim vAddr As Integer
        Dim vConvArry() As Byte

        ParameterControl = CType(control, DK_MultiControls.DK_NumericUpDown)

        For Each ParamCursor In DT_ParameterControls.Rows
            If (ParamCursor(7) = ParameterControl.Name) Then
                vAddr = ParamCursor(1)
                vConvArry = IntToByte(ParameterControl.ReadValue)
                DK124_ConfigBuffer(vAddr) = vConvArry(0)
                DK124_ConfigBuffer(vAddr + 1) = vConvArry(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores a checkbox into the buffer at the address of each matching row. A type tag containing
    ''' "BIT" changes a single bit of the 16-bit word and keeps the other 15 bits; any other tag
    ''' overwrites both bytes with the whole value.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)

        Dim ParameterControl As DK_MultiControls.DK_CheckBox
        Dim ParamCursor As DataRow
        Dim vAddr As Integer
        Dim vBitPos As Integer
        Dim vValue As Integer
        Dim vConvArry() As Byte
        Dim vTmpVal As UShort

        ParameterControl = CType(control, DK_MultiControls.DK_CheckBox)

        For Each ParamCursor In DT_ParameterControls.Rows
            If (ParamCursor(7) = ParameterControl.Name) Then
                vAddr = ParamCursor(1)
                If ParamCursor(2).ToString().Contains("BIT") Then
                    ' GetBitValue needs the exact tag text (for example "_BIT10d" gives 10), since
                    ' a plain Contains("BIT") test is what routes a row here.
                    vBitPos = GetBitValue(ParamCursor(2))
                    vValue = ParameterControl.ParameterValue
                    ' Read-modify-write: the current word is rebuilt from its two buffer bytes so
                    ' that only the chosen bit changes. For example, 0x00F0 with bit 2 and value 1
                    ' becomes 0x00F4.
                    vTmpVal = BytesToUshort(DK124_ConfigBuffer(vAddr), DK124_ConfigBuffer(vAddr + 1))
                    SetClearBIT(vTmpVal, vValue, vBitPos)
                    vConvArry = IntToByte(vTmpVal)
                    DK124_ConfigBuffer(vAddr) = vConvArry(0)
                    DK124_ConfigBuffer(vAddr + 1) = vConvArry(1)
                Else
                    vConvArry = IntToByte(ParameterControl.ParameterValue)
                    DK124_ConfigBuffer(vAddr) = vConvArry(0)
                    DK124_ConfigBuffer(vAddr + 1) = vConvArry(1)
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Same two-byte store as the numeric control, taking the combo box's ReadValue and writing it
    ''' at every row whose column 7 matches the control's name.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)

        Dim ParameterControl As DK_MultiControls.DK_ComboBox
        Dim ParamCursor As DataRow
        Dim vAddr As Integer
        Dim vConvArry() As Byte

        ParameterControl = CType(control, DK_MultiControls.DK_ComboBox)

        For Each ParamCursor In DT_ParameterControls.Rows
            If (ParamCursor(7) = ParameterControl.Name) Then
                vAddr = ParamCursor(1)
                vConvArry = IntToByte(ParameterControl.ReadValue)
                DK124_ConfigBuffer(vAddr) = vConvArry(0)
                DK124_ConfigBuffer(vAddr + 1) = vConvArry(1)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Stores a masked-box string into the buffer one character per byte, without the pair swap of
    ''' AllignWriteChar. Only rows tagged "_BX_CHAR" are handled. Column 9 gives how many bytes the
    ''' field owns, and any bytes the text doesn't fill are padded with '-'.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim ParameterControl As DK_MultiControls.DK_MaskedBoxControl
        Dim ParamCursor As DataRow
        Dim vAddr As Integer
        Dim vLength As Integer
        Dim vConvArry() As Byte
        Dim vCharArry() As Char
        Dim vString As String
        Dim c As Integer
        Dim cnt As Integer

        ParameterControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)

        For Each ParamCursor In DT_ParameterControls.Rows
            If (ParamCursor(7) = ParameterControl.Name) Then
                vAddr = ParamCursor(1)
                vLength = ParamCursor(9)       ' Number of Configuration locations
                ' vConvArry only carries the field length here; its size sets the char array and
                ' the padding range.
                ReDim vConvArry(vLength - 1)
                If ParamCursor(2).ToString().Contains("_BX_CHAR") Then
                    vString = ParameterControl.ReadValue
                    ReDim vCharArry(vConvArry.Length - 1)
                    ' The text must not be longer than the field length, because vCharArry has
                    ' exactly that many slots. Each character must also have a code of 255 or
                    ' less, or CByte throws.
                    For c = 0 To vString.Length - 1
                        vCharArry(c) = vString(c)
                        DK124_ConfigBuffer(vAddr + c) = CByte(AscW(vCharArry(c)))
                    Next
                    ' Example: length 8 and text "AB12" leaves 'A','B','1','2','-','-','-','-' at
                    ' vAddr to vAddr+7.
                    For cnt = vString.Length To vConvArry.Length - 1
                        vCharArry(cnt) = "-"c
                        DK124_ConfigBuffer(vAddr + cnt) = CByte(AscW(vCharArry(cnt)))
                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sends every control in ParameterControlsList to its type's load routine (Read) or store
    ''' routine (Write). Controls of other types are skipped. In an If/ElseIf chain only the first
    ''' matching TypeOf test runs, so a control that matches more than one check is handled only by
    ''' the earlier branch.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        Dim ControlCursor As Control
        Dim ControlType As Type
        Dim ControlCursor_WR As Control
        Dim ControlType_WR As Type

        ' The Read branch expects DK124_ConfigBuffer to be filled already, for example by
        ' ConvertParametersToByte.
        If (operation = ParameterReadWriteOperation.Read) Then
            For Each ControlCursor In ParameterControlsList
                ControlType = ControlCursor.GetType()

                If (TypeOf ControlCursor Is DK_MultiControls.DK_IPSelectControl) Then
                    LoadParameterFromBuffer_ISC(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_CheckBox) Then
                    LoadParameterFromBuffer_CK(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_ComboBox) Then
                    LoadParameterFromBuffer_CB(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_ComboControl) Then
                    LoadParameterFromBuffer_CC(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_MaskedBoxControl) Then
                    LoadParameterFromBuffer_MK(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_NumericUpDown) Then
                    LoadParameterFromBuffer_NC(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_ScreenSelection) Then
                    LoadParameterFromBuffer_USS(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_InputController411) Then
                    LoadParameterFromBuffer_IC(ControlCursor)
                ElseIf (TypeOf ControlCursor Is DK_MultiControls.DK_ScreenSelection_124) Then
                    LoadParameterFromBuffer_USS_124(ControlCursor)
                End If
            Next
        ElseIf (operation = ParameterReadWriteOperation.Write) Then
            ' The Write branch only updates DK124_ConfigBuffer; ConvertParametersToInt must run
            ' afterwards to move the bytes into MBWrRegBuf.
            For Each ControlCursor_WR In ParameterControlsList
                ControlType_WR = ControlCursor_WR.GetType()

                If (TypeOf ControlCursor_WR Is DK_MultiControls.DK_IPSelectControl) Then
                    SaveParameterToBuffer_ISC(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_CheckBox) Then
                    SaveParameterToBuffer_CK(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_ComboBox) Then
                    SaveParameterToBuffer_CB(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_ComboControl) Then
                    SaveParameterToBuffer_CC(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_MaskedBoxControl) Then
                    SaveParameterFromBuffer_MK(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_NumericUpDown) Then
                    SaveParameterToBuffer_NC(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_ScreenSelection) Then
                    SaveParameterToBuffer_USS(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_InputController411) Then
                    SaveParameterToBuffer_IC(ControlCursor_WR)
                ElseIf (TypeOf ControlCursor_WR Is DK_MultiControls.DK_ScreenSelection_124) Then
                    SaveParameterToBuffer_USS_124(ControlCursor_WR)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads length characters and swaps each byte pair, so a text comes out high byte first within
    ''' each register. With the layout from ConvertParametersToByte, addr = 4 and length = 4 read
    ''' indices 5, 4, 7, 6. With an odd addr, the first character comes from addr - 1.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim tmpArry(length - 1) As Char
        Dim i As Integer

        For i = 0 To length - 1
            If (((addr + i) Mod 2) = 0) Then
                tmpArry(i) = ChrW(sourceArry(addr + i + 1))
            Else
                tmpArry(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next

        Return tmpArry
    End Function

    ''' <summary>
    ''' Reverse of AlignReadChar: character i goes to the other byte of its pair. With addr = 4, the
    ''' characters land at indices 5, 4, 7, 6, so each register gets its first character in the high
    ''' byte.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)
        Dim i As Integer

        For i = 0 To Length - 1
            If (((addr + i) Mod 2) = 0) Then
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a string from length bytes in buffer order, with no pair swap; each byte becomes the
    ''' character with that code.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim outStr As String = ""
        Dim i As Integer

        For i = 0 To Length - 1
            outStr &= ChrW(sourceArry(addr + i))
        Next
        Return outStr
    End Function

    ''' <summary>
    ''' Unpacks each 16-bit register into two bytes, low byte at the even index and high byte at the
    ''' odd one. For example, register 0 = 0x1234 gives buffer(0) = 0x34 and buffer(1) = 0x12. A
    ''' buffer of 2N bytes takes registers 0 to N-1.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim StartAddr As Integer = 0
        Dim EndAddr As Integer = 0
        Dim i As Integer
        Dim j As Integer

        EndAddr = (DK124_ConfigBuffer.Length / 2) - 1
        For i = 0 To EndAddr
            DK124_ConfigBuffer((i * 2) + 1) = MBRdRegBuf(i) >> 8
            DK124_ConfigBuffer(i * 2) = MBRdRegBuf(i) And 255
            StartAddr = i
        Next
        j = 0
    End Sub

    ''' <summary>
    ''' Reverse of ConvertParametersToByte: it rebuilds each register as (odd byte &lt;&lt; 8) Or
    ''' even byte. Bytes 0x34 and 0x12 give 0x1234 again, so an unchanged buffer round-trips
    ''' unchanged.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        Dim StartAddr As Integer = 0
        Dim EndAddr As Integer = 0
        Dim i As Integer

        EndAddr = (DK124_ConfigBuffer.Length / 2) - 1
        For i = 0 To EndAddr
            MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK124_ConfigBuffer((i * 2) + 1)) << 8) Or Convert.ToUInt16(DK124_ConfigBuffer(i * 2))
        Next

    End Sub

    ''' <summary>
    ''' Copies RdReg element by element up to its upper bound. WrReg must be at least as long as
    ''' RdReg.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        Dim j As Integer

        For j = 0 To UBound(RdReg)
            WrReg(j) = RdReg(j)
        Next
    End Sub

    ''' <summary>
    ''' Any setVal above zero sets the bit; zero or a negative value clears it. For example, 0x00F0
    ''' with Bit 4 cleared becomes 0x00E0.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim vBitVal As UShort = (1 << Bit)
        Dim negVal As UShort = Not vBitVal
        If setVal > 0 Then
            dstVal = dstVal Or vBitVal
        Else
            dstVal = dstVal And negVal
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 if the bit is set, otherwise 0. For example, srcVal 0x0004 with Bit 2 gives 1.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer
        Dim sourceBitVal As UShort = (1 << Bit)
        Dim negVal As UShort = Not sourceBitVal
        Dim outValue As Integer = 0
        If (srcVal And sourceBitVal) > 0 Then outValue = 1
        Return outValue
    End Function

    ''' <summary>
    ''' Maps an exact tag from "_BIT0d" to "_BIT15d" to a bit number from 0 to 15. Any other text,
    ''' including a tag that merely contains "BIT", gives -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim retVal As Integer = -1

        Select Case str
            Case "_BIT0d"
                retVal = 0
            Case "_BIT1d"
                retVal = 1
            Case "_BIT2d"
                retVal = 2
            Case "_BIT3d"
                retVal = 3
            Case "_BIT4d"
                retVal = 4
            Case "_BIT5d"
                retVal = 5
            Case "_BIT6d"
                retVal = 6
            Case "_BIT7d"
                retVal = 7
            Case "_BIT8d"
                retVal = 8
            Case "_BIT9d"
                retVal = 9
            Case "_BIT10d"
                retVal = 10
            Case "_BIT11d"
                retVal = 11
            Case "_BIT12d"
                retVal = 12
            Case "_BIT13d"
                retVal = 13
            Case "_BIT14d"
                retVal = 14
            Case "_BIT15d"
                retVal = 15
            Case Else
                retVal = -1
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' Searches the ParameterCollection table for the first row whose column 1 equals Str and
    ''' returns that row's column 2. It returns -1 if no row matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim ParamAddr_cursor As DataRow
        Dim OutValue As Integer = -1

        For Each ParamAddr_cursor In DT_Config.Tables("ParameterCollection").Rows
            If (ParamAddr_cursor(1) = Str) Then
                OutValue = ParamAddr_cursor(2)
                Return OutValue
            End If
        Next

        Return OutValue

    End Function

    Private Sub Main_TabLeft_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab 0 shows the SCADA panel and starts Tmr_Scada. Job 1 is added only when both
    ''' ConnectStatus and ConnectionDataPack.CancelMonitoring are true. Any other tab hides the
    ''' panel, stops the timer and removes job 1, so the job and the timer follow the tab selection.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        If (Main_TabLeft.SelectedIndex = 0) Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            ' VB's And does not short-circuit, so both operands are always evaluated here.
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

    Private Sub Btn_ReadHarmonics_Click(sender As System.Object, e As System.EventArgs) Handles Btn_ReadHarmonics.Click, Btn_ReadHarmonics2.Click


    End Sub

    ''' <summary>
    ''' Refreshes charts for the nine channels 0 to 8. For the scope, disabled channels are cleared
    ''' and only the highest enabled channel is read from the device. For example, with channels 1
    ''' and 4 enabled, only channel 4 is read and channel 1 is left as it was. THD is read
    ''' separately for every enabled channel.
    ''' </summary>
    Private Sub Read_Calculations()

        Dim update = False
        Dim lastarray As Integer = -1
        For i = 0 To 8
            If (HarmonicScopeChannles(i) = True) Then
                update = True
                lastarray = i
            Else : Clear_HarmonicScopeValues(i)
            End If
        Next i
        ' If no scope channel is enabled, no device read is made and
        ' AllScopeCheckBox_ColorButtonEnable runs instead.
        If (update = True) Then Update_HarmonicScopeValues(lastarray) Else AllScopeCheckBox_ColorButtonEnable()

        For i = 0 To 8
            If (HarmonicTHDChannels(i) = True) Then Update_HarmonicTHDValues(i) Else Clear_HarmonicTHDValues(i)
        Next i


    End Sub
    ''' <summary>
    ''' Maps channels 0 to 8 to the series V1, V2, V3, U12, U23, U31, I1, I2, I3 and clears that
    ''' series' points. Errors such as a missing series name are swallowed. For any other channel,
    ''' ser stays a new series that isn't on the chart, so nothing visible changes.
    ''' </summary>
    Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)


        Dim ser As New DataVisualization.Charting.Series
        Try
            Select Case (channel)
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
        End Try


    End Sub
    ''' <summary>
    ''' Same channel-to-series mapping on Chart_THD, but without Try, so a missing series name
    ''' throws to the caller.
    ''' </summary>
    Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)

        Dim ser As New DataVisualization.Charting.Series
        Select Case (channel)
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
    ''' Performs one holding-register read set up by SetMBVars with the fixed values 20727, 64 and
    ''' 2, and draws the result on the series for channel. The first register is a channel number,
    ''' which decides which checkbox and colour button are turned on.
    ''' </summary>
    Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
        Dim statuscode As Integer
        Dim retry As Integer
        Dim regValues(256) As Integer
        retry = 20727
        Dim ser As New DataVisualization.Charting.Series
        Select Case (channel)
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

        Array.Clear(regValues, 0, regValues.Length)
        ' MBRdRegBuf is cleared first so that a failed read can't leave stale values behind.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(CType(retry, UShort), CType(64, Byte), CType(2, Byte))
        statuscode = Glb_ReadHoldingRegister()
        ' Status 1 is the only value treated as success; on any other status the chart keeps its
        ' points and ScopeChannel keeps its previous value.
        If (statuscode = 1) Then
            ScopeChannel = MBRdRegBuf(0)

            With ser
                .Points.Clear()
                ' Registers 1 to 101 become 101 points with X = i * 5, giving X values 5 to 505,
                ' and signed Y values. MBRdRegBuf must hold at least 102 entries.
                For i = 1 To 101
                    .Points.AddXY(i * 5, UShortToShort(MBRdRegBuf(i)))
                Next i
            End With
        End If
        ' The selection follows ScopeChannel as read from the device, not the channel argument, so
        ' the checkbox that gets checked can differ from the series that was drawn.
        Select Case (ScopeChannel)
            Case 0
                Chk_Harmonics_L1.Checked = True
                Chk_Harmonics_L1.Enabled = True
                Btn_SelectColor.Enabled = True
                RemoveScopeCheckBox1()
            Case 1
                Chk_Harmonics_L2.Checked = True
                Chk_Harmonics_L2.Enabled = True
                Btn_SelectColor1.Enabled = True
                RemoveScopeCheckBox2()
            Case 2
                Chk_Harmonics_L3.Checked = True
                Chk_Harmonics_L3.Enabled = True
                Btn_SelectColor2.Enabled = True
                RemoveScopeCheckBox3()
            Case 3
                Chk_Harmonics_U12.Checked = True
                Chk_Harmonics_U12.Enabled = True
                Btn_SelectColor3.Enabled = True
                RemoveScopeCheckBox4()
            Case 4
                Chk_Harmonics_U23.Checked = True
                Chk_Harmonics_U23.Enabled = True
                Btn_SelectColor4.Enabled = True
                RemoveScopeCheckBox5()
            Case 5
                Chk_Harmonics_U31.Checked = True
                Chk_Harmonics_U31.Enabled = True
                Btn_SelectColor5.Enabled = True
                RemoveScopeCheckBox6()
            Case 6
                Chk_Harmonics_I1.Checked = True
                Chk_Harmonics_I1.Enabled = True
                Btn_SelectColor6.Enabled = True
                RemoveScopeCheckBox7()
            Case 7
                Chk_Harmonics_I2.Checked = True
                Chk_Harmonics_I2.Enabled = True
                Btn_SelectColor7.Enabled = True
                RemoveScopeCheckBox8()
            Case 8
                Chk_Harmonics_I3.Checked = True
                Chk_Harmonics_I3.Enabled = True
                Btn_SelectColor8.Enabled = True
                RemoveScopeCheckBox9()
        End Select

    End Sub
    ''' <summary>
    ''' Reads 16 registers for one channel and draws them as 32 bars. SetMBVars gets 20547 + 17 *
    ''' channel, so channel 3 gives 20598, together with 16 and 1. Only a status of 1 redraws the
    ''' series; otherwise it keeps its old points.
    ''' </summary>
    Private Sub Update_HarmonicTHDValues(ByVal channel As Integer)
        Dim statuscode As Integer
        Dim retry As Integer
        Dim regValues(16) As Integer
        retry = 20547 + (17 * channel)

        Dim ser As New DataVisualization.Charting.Series
        Select Case (channel)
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

        Array.Clear(regValues, 0, regValues.Length)
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(CType(retry, UShort), CType(16, Byte), CType(1, Byte))
        statuscode = Glb_ReadHoldingRegister()
        If (statuscode = 1) Then

            With ser
                .Points.Clear()
                .XAxisType = DataVisualization.Charting.AxisType.Primary

                ' All 32 points are created first so that the loop below can set them by index.
                For i = 0 To 31
                    .Points.AddXY(i, 0)
                Next i

                ' Even X positions stay at zero with no label, giving gaps. Odd position 2i+1
                ' shows register i as signed tenths with a label: for example, 0xFFF6 at i = 2
                ' shows -1 at X = 5.
                For i = 0 To 15
                    .Points.Item(i * 2).XValue = i * 2
                    .Points.Item(i * 2).YValues(0) = 0
                    .Points.Item(i * 2).IsValueShownAsLabel = False

                    .Points.Item((i * 2) + 1).XValue = (i * 2) + 1
                    .Points.Item((i * 2) + 1).YValues(0) = UShortToShort(MBRdRegBuf(i)) / 10
                    .Points.Item((i * 2) + 1).IsValueShownAsLabel = True

                Next i
                ' Chart_THD's automatic axis values are recalculated so that the scale fits the
                ' new data.
                Chart_THD.ResetAutoValues()

            End With


        End If


    End Sub
    ''' <summary>
    ''' Reinterprets a 16-bit unsigned register as signed two's complement. Values up to 32767 pass
    ''' through unchanged; larger ones have 65536 subtracted, so 65535 becomes -1 and 40000 becomes
    ''' -25536.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UInt16) As Int16
        If u > Int16.MaxValue Then

            Return u - 65536

        Else

            Return u

        End If

    End Function

End Class
End Namespace
