' Shows a grid of device inputs as rows against output, LED and trip signals as columns, and moves
' two bit matrices between that grid and the device, held as 32-bit words in Matrix_Buff and
' LatchMatrix_Buff. A read unlocks the device, reads the register block at &H1140 and then the one
' at &H1280, packs register pairs into words and paints the bits into cells. A write unpacks the
' words and sends them to the same two addresses. Tmr_Scada is off during a transfer, and the two
' flag fields carry each step's success back to the button handlers.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True only by ReadFromDeviceMatrix or ReadFromDeviceLatchMatrix after a successful
    ''' register read. BtnReadMatrix_Click resets it before each of the two reads, so a True left by
    ''' the first read cannot hide a failed second read.
    ''' </summary>
    Private matrixBlockReadOk As Boolean
    ''' <summary>
    ''' Reflects only the write to &amp;H1140. BtnWriteMatrix_Click clears it first, so a failed
    ''' unlock or an exception in WriteToDeviceMatrix leaves it False, and the latch write never
    ''' touches it.
    ''' </summary>
    Private matrixWriteOk As Boolean

    ''' <summary>
    ''' Adds one column per shown signal: outputs 0-15 while index is below outputCount, LEDs 16-31
    ''' while index - 16 is below ledCount, and entries 32-39 always. FillDataGridLatchMatrixData
    ''' advances Column_Index with the same tests in the same order, so the two must change
    ''' together. Example: outputCount = 4 and ledCount = 2 give 4 + 2 + 8 = 14 columns, with LED 0
    ''' at column 4.
    ''' </summary>
    Private Sub createMatrixTableColumns()
        Dim txtColmn As DataGridViewTextBoxColumn
        'Open Signals
        For index As Byte = 0 To 15
            If outputCount > index Then
                txtColmn = New DataGridViewTextBoxColumn()
                txtColmn.DataPropertyName = arrMatrixOutputs(index)
                txtColmn.HeaderText = arrMatrixOutputs(index)
                txtColmn.Name = arrMatrixOutputs(index)
                DataGrid_Matix.Columns.Add(txtColmn)

            End If
        Next

        'LED signals

        For index As Byte = 16 To 31
            If ledCount > index - 16 Then
                txtColmn = New DataGridViewTextBoxColumn()
                txtColmn.DataPropertyName = arrMatrixOutputs(index)
                txtColmn.HeaderText = arrMatrixOutputs(index)
                txtColmn.Name = arrMatrixOutputs(index)
                DataGrid_Matix.Columns.Add(txtColmn)
            End If
        Next

        For index As Byte = 32 To 39
            txtColmn = New DataGridViewTextBoxColumn()
            txtColmn.DataPropertyName = arrMatrixOutputs(index)
            txtColmn.HeaderText = arrMatrixOutputs(index)
            txtColmn.Name = arrMatrixOutputs(index)
            DataGrid_Matix.Columns.Add(txtColmn)
        Next

    End Sub

    ''' <summary>
    ''' Builds rows for inputs 0-127, skipping any whose IEC104ProtectionRowsEnableDisableTable
    ''' entry is not "1", and limiting inputs 0-31 also by inputCount. Skipped inputs leave no row,
    ''' so row numbers are not input numbers, and the fill code recovers them by counting enabled
    ''' inputs in this same order. Example: inputCount = 3 with every entry "1" gives rows for
    ''' inputs 0, 1 and 2, then 32 onward, so input 32 lands on row 3.
    ''' </summary>
    Private Sub createMatrixTableRows()

        DataGrid_Matix.Rows.Clear()

        'input signal and Overcurrent Protection
        For index As Byte = 0 To 31
            If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                ' Rows.Add returns the new row's index, which is used directly to set its header
                ' label.
                DataGrid_Matix.Rows(DataGrid_Matix.Rows.Add("")).HeaderCell.Value = arrMatrixInputs(index)
            End If
        Next

        For index As Byte = 32 To 127
            If IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                DataGrid_Matix.Rows.Add("")
                DataGrid_Matix.Rows(DataGrid_Matix.NewRowIndex - 1).HeaderCell.Value = arrMatrixInputs(index)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads and fills the main matrix, then reads and fills the latch matrix. The latch fill
    ''' builds on the marks the first fill left, so this order matters. Any failed read ends through
    ''' ReportMatrixReadFail and returns, so BtnWriteMatrix is enabled only after both reads
    ''' succeed.
    ''' </summary>
    Private Sub BtnReadMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadMatrix.Click
        Try
            ' The timer stays off until both reads and both fills finish. If an exception escapes
            ' to the Catch below, it is switched back on there.
            Tmr_Scada.Enabled = False
            TlStrp_ReadState.Text = ""
            BtnClearScreen.Enabled = False
            ' Cells are drawn black while the read runs and switch to red only after both blocks
            ' have been read and filled.
            Me.DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Black
            Me.DataGrid_Matix.DefaultCellStyle.SelectionForeColor = Color.Black

            Call ClearMatrix()
            matrixBlockReadOk = False
            ReadFromDeviceMatrix()
            If Not matrixBlockReadOk Then
                ReportMatrixReadFail()
                Exit Sub
            End If
            FillDataGridMatrixData()
            matrixBlockReadOk = False
            ReadFromDeviceLatchMatrix()
            If Not matrixBlockReadOk Then
                ReportMatrixReadFail()
                Exit Sub
            End If
            FillDataGridLatchMatrixData()
            TlStrp_ReadState.Text = "Read Successfull"

            Me.DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Red
            Me.DataGrid_Matix.DefaultCellStyle.SelectionForeColor = Color.Red


            BtnWriteMatrix.Enabled = True
            BtnClearScreen.Enabled = True


            If Not Me.IsDisposed Then
                Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
            Tmr_Scada.Enabled = True

        Catch Exp As Exception
            ReportMatrixReadFail()
            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/BtnReadMatrix_Click" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shared failure ending for a read. It shows "Read Fail", ends the progress display with the
    ''' same call the success path uses, and turns BtnClearScreen and Tmr_Scada back on after
    ''' BtnReadMatrix_Click switched them off.
    ''' </summary>
    Private Sub ReportMatrixReadFail()
        TlStrp_ReadState.Text = "Read Fail"
        If Not Me.IsDisposed Then
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
        End If
        BtnClearScreen.Enabled = True
        Tmr_Scada.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the block at &amp;H1140 into MBRdRegBuf. Only when Glb_ReadHoldingRegister returns 1
    ''' does it unpack the block into Matrix_Buff and set matrixBlockReadOk. A failed unlock returns
    ''' with the flag still False and leaves the report to the caller. Main_TabLeft and the buttons
    ''' are re-enabled whenever no exception is raised.
    ''' </summary>
    Private Sub ReadFromDeviceMatrix()
        Dim Result As Integer

        Try
            Result = UnLockDevCnfgRdPassWord()
            'unlock pass Word
            If Result = 1 Then
                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                SetMBVars(&H1140S, 64, 5)
                Call SetPrgrssBrVal(True, 64, 10, 1, 0)
                TlStrp_ReadState.Text = "Read Started"
                ReadSequenceSuccesfullyDone = False
                Result = Glb_ReadHoldingRegister()
                If Result = 1 Then
                    ' Pairs of 16-bit registers become 32-bit words, with the lower-indexed
                    ' register as the low half.
                    Call ConvertUshortArrayToUInteger(MBRdRegBuf, Matrix_Buff)
                    matrixBlockReadOk = True
                    ParameterRead = True
                Else

                    TlStrp_ReadState.Text = "Read Fail"
                    If Not Me.IsDisposed Then
                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If

            End If
            Main_TabLeft.Enabled = True
            Call Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Catch Exp As Exception
            ' An exception leaves matrixBlockReadOk False, so the caller still takes its failure
            ' path.
            If Not Me.IsDisposed Then
                Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/ReadFromDeviceMatrix() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Splits each 16-bit register in MBRdRegBuf into two bytes of DK411_ConfigBuffer, the low byte
    ''' at the even index and the high byte at the odd one. Example: MBRdRegBuf(0) = &amp;H1234
    ''' gives DK411_ConfigBuffer(0) = &amp;H34 and DK411_ConfigBuffer(1) = &amp;H12.
    ''' </summary>
    Private Sub ConvertParametersToByteMatrix()
        Dim i As Integer
        Dim indexOfMBRdRegBuf As Integer
        Dim Result As Integer

        indexOfMBRdRegBuf = 0
        Array.Clear(DK411_ConfigBuffer, 0, DK411_ConfigBuffer.Length)
        For i = 0 To (DK411_ConfigBuffer.Length / 2) - 1
            ' A UInt16 shifted right by 8 is at most &HFF, and the And &HFF below bounds the low
            ' byte the same way, so neither conversion to Byte can overflow.
            DK411_ConfigBuffer((i * 2) + 1) = CType(MBRdRegBuf(i) >> 8, Byte)
            DK411_ConfigBuffer((i * 2)) = CType(MBRdRegBuf(i) And &HFF, Byte)
            indexOfMBRdRegBuf = i
        Next
        Result = 0

    End Sub

    ''' <summary>
    ''' Builds 320 UInt32 words from 640 UInt16 values, each word taking its low half from an even
    ''' element and its high half from the next one. Example: sourceArr(0) = &amp;H0001 and
    ''' sourceArr(1) = &amp;H8000 give destArr(0) = &amp;H80000001. sourceArr needs at least 640
    ''' elements and destArr at least 320.
    ''' </summary>
    Private Sub ConvertUshortArrayToUInteger(ByVal sourceArr As UInt16(), ByRef destArr As UInt32())

        Dim i As Short
        Array.Clear(destArr, 0, destArr.Length)

        For i = 0 To (319)
            ' The widening to UInt32 must come before the shift: VB masks a 16-bit shift count to
            ' 0-15, so shifting a UInt16 by 16 would not move it at all.
            destArr(i) = CType(sourceArr(i * 2 + 1), UInt32) << 16 Or CType(sourceArr(i * 2), UInt32)
        Next


    End Sub
    ''' <summary>
    ''' Packs the same way as ConvertUshortArrayToUInteger but starts at sourceArr(Indx), and yields
    ''' 160 words because i steps by 2 over 320 elements. Example: Indx = 4 gives destArr(0) =
    ''' sourceArr(5) &lt;&lt; 16 Or sourceArr(4). Since i is a Short, Indx + 320 must stay below
    ''' 32768.
    ''' </summary>
    Private Sub ConvertUshortArrayToUIntegerWithIndex(ByVal sourceArr As UInt16(), ByRef destArr As UInt32(), ByVal Indx As Integer)

        Dim i As Short
        Array.Clear(destArr, 0, destArr.Length)

        For i = 0 + Indx To (319 + Indx) Step 2
            destArr((i - Indx) / 2) = CType(sourceArr(i + 1), UInt32) << 16 Or CType(sourceArr((i)), UInt32)
        Next


    End Sub
    ''' <summary>
    ''' Reverses ConvertUshortArrayToUInteger: each of 320 words puts its low half at destArr(2 * i)
    ''' and its high half at destArr(2 * i + 1), so &amp;H80000001 becomes &amp;H0001 then
    ''' &amp;H8000.
    ''' </summary>
    Private Sub ConvertUIntegerArrayToUshortArray(ByVal sourceArr As UInt32(), ByRef destArr As UInt16())

        Dim i As Integer
        Array.Clear(destArr, 0, destArr.Length)

        For i = 0 To (319)
            destArr(2 * i) = CType((sourceArr(i) And UInt16.MaxValue), UInt16)
            destArr(2 * i + 1) = CType(sourceArr(i) >> 16, UInt16)
        Next

    End Sub

    Private Sub BtnClearScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearScreen.Click
        Call ClearMatrix()

    End Sub

    ''' <summary>
    ''' Follows the sequence of ReadFromDeviceMatrix for the block at &amp;H1280, unpacked into
    ''' LatchMatrix_Buff. It never sets the status text or the progress display; BtnReadMatrix_Click
    ''' does both afterwards.
    ''' </summary>
    Private Sub ReadFromDeviceLatchMatrix()
        Dim Result As Integer

        Try
            Result = UnLockDevCnfgRdPassWord()
            'unlock pass Word
            If Result = 1 Then
                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                SetMBVars(&H1280S, 64, 5)
                ReadSequenceSuccesfullyDone = False
                Result = Glb_ReadHoldingRegister()
                If Result = 1 Then
                    Call ConvertUshortArrayToUInteger(MBRdRegBuf, LatchMatrix_Buff)
                    matrixBlockReadOk = True
                    ParameterRead = True

                End If

            End If
            Main_TabLeft.Enabled = True
            Call Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

        Catch Exp As Exception

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/ReadFromDeviceMatrix() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    Private Sub ConvertParametersToByteLatchMatrix()
        Dim i As Integer
        Dim indexOfMBRdRegBuf As Integer
        Dim Result As Integer

        Try
            indexOfMBRdRegBuf = 0

            Array.Clear(DK411_ConfigBuffer_Latch_M, 0, DK411_ConfigBuffer_Latch_M.Length)

            For i = 0 To (DK411_ConfigBuffer_Latch_M.Length / 2) - 1
                DK411_ConfigBuffer_Latch_M((i * 2) + 1) = CType(MBRdRegBuf(i) >> 8, Byte)
                DK411_ConfigBuffer_Latch_M((i * 2)) = CType(MBRdRegBuf(i) And &HFF, Byte)
                indexOfMBRdRegBuf = i
            Next
            Result = 0

        Catch Exp As Exception

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/ConvertParametersToByteLatchMatrix() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' LatchMatrix_Buff gives each signal slot four words, one bit per input 0-127, ordered as 16
    ''' output slots, 16 LED slots and 8 trip slots, 160 words in all. ByteIndx walks the words and
    ''' moves past all four for a slot that has no column. Column_Index and Row_Index count only
    ''' columns and rows that exist. Example: output 2, input 40 is bit 8 of word 9, that is 2 * 4 +
    ''' 40 \ 32.
    ''' </summary>
    Private Sub FillDataGridLatchMatrixData()

        Dim shiftBit As Boolean
        Dim ByteIndx As Byte
        Dim Row_Index As Byte
        Dim Column_Index As Byte
        Dim BitIndex As Byte
        Try
            shiftBit = False
            ByteIndx = 0
            Column_Index = 0
            For signalIndx As Byte = 0 To 15
                BitIndex = 0
                Row_Index = 0
                'open signals
                If (outputCount > signalIndx) Then
                    For index As Byte = 0 To 31    'input signal
                        If index Mod 32 = 0 Then
                            BitIndex = 0
                        End If
                        ' Shifting and then taking Mod 2 isolates one bit: a word of &H00000005
                        ' gives True at BitIndex 0 and 2 and False at 1.
                        shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                        'if programability and enable or disable condition is true
                        If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            ' The new mark depends on what the cell already holds: "▪" becomes "▣"
                            ' and anything else becomes "▢". BtnReadMatrix_Click runs
                            ' FillDataGridMatrixData just before this pass.
                            If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                            Else
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                            End If

                        End If
                        ' Row_Index advances for every input that has a row, whether or not its
                        ' bit is set, so it stays in step with createMatrixTableRows.
                        If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                            Row_Index = Row_Index + 1
                        End If

                        BitIndex = BitIndex + 1
                    Next

                    For index As Byte = 32 To 127
                        ' At inputs 32, 64 and 96 the slot's next word begins, so the bit position
                        ' restarts at 0.
                        If index Mod 32 = 0 Then
                            BitIndex = 0
                            ByteIndx = ByteIndx + 1
                        End If
                        shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                        If IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                            Else
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                            End If

                        End If
                        If IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                            Row_Index = Row_Index + 1
                        End If
                        BitIndex = BitIndex + 1
                    Next
                    ' The loop above advanced three times, so this step reaches the first word of
                    ' the next slot.
                    ByteIndx = ByteIndx + 1
                    Column_Index = Column_Index + 1

                Else
                    ' A slot without a column still owns four words, so every later slot keeps its
                    ' fixed offset of four words per slot.
                    ByteIndx = ByteIndx + 4
                End If
            Next

            ' LED slots always start at word 64, because skipped outputs also advanced ByteIndx.
            For signalIndx As Byte = 0 To 15
                BitIndex = 0
                Row_Index = 0
                'LED signals
                If (ledCount > signalIndx) Then
                    For index As Byte = 0 To 31    'input signal
                        If index Mod 32 = 0 Then
                            BitIndex = 0
                        End If
                        shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                        'if programability and enable or disable condition is true
                        If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                            Else
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                            End If

                        End If
                        If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                            Row_Index = Row_Index + 1
                        End If

                        BitIndex = BitIndex + 1
                    Next

                    For index As Byte = 32 To 127
                        If index Mod 32 = 0 Then
                            BitIndex = 0
                            ByteIndx = ByteIndx + 1
                        End If
                        shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                        If IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                            Else
                                Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                            End If

                        End If
                        If IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                            Row_Index = Row_Index + 1
                        End If
                        BitIndex = BitIndex + 1
                    Next
                    ByteIndx = ByteIndx + 1
                    Column_Index = Column_Index + 1

                Else
                    ByteIndx = ByteIndx + 4
                End If
            Next
            ' The eight trip slots start at word 128 and have no count test, matching the eight
            ' columns that are always created.
            For signalIndx As Byte = 0 To 7
                BitIndex = 0
                Row_Index = 0
                'Trip signals

                For index As Byte = 0 To 31    'input signal
                    If index Mod 32 = 0 Then
                        BitIndex = 0
                    End If
                    shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                    'if programability and enable or disable condition is true
                    If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                        Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                        If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                        Else
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                        End If

                    End If
                    If inputCount > index And IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                        Row_Index = Row_Index + 1
                    End If

                    BitIndex = BitIndex + 1
                Next

                For index As Byte = 32 To 127
                    If index Mod 32 = 0 Then
                        BitIndex = 0
                        ByteIndx = ByteIndx + 1
                    End If
                    shiftBit = CBool((LatchMatrix_Buff(ByteIndx) >> BitIndex) Mod 2)
                    If IEC104ProtectionRowsEnableDisableTable(index) = "1" And shiftBit Then
                        Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                        If Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▪" Then
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▣"
                        Else
                            Me.DataGrid_Matix.Rows(Row_Index).Cells(Column_Index).Value = "▢"
                        End If

                    End If
                    If IEC104ProtectionRowsEnableDisableTable(index) = "1" Then
                        Row_Index = Row_Index + 1
                    End If
                    BitIndex = BitIndex + 1
                Next
                ByteIndx = ByteIndx + 1
                Column_Index = Column_Index + 1

            Next

        Catch Exp As Exception

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/FillDataGridForMatrixData() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the main matrix and then the latch matrix through the shared MBWrRegBuf. Each write
    ''' converts its own words into that buffer just before sending, so the two must not overlap.
    ''' The latch write runs even if the first write failed.
    ''' </summary>
    Private Sub BtnWriteMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWriteMatrix.Click
        Tmr_Scada.Enabled = False
        BtnClearScreen.Enabled = False
        BtnReadMatrix.Enabled = False
        GetMatrixDataFromDataGrid()
        matrixWriteOk = False
        WriteToDeviceMatrix()
        GetLatchMatrixDataFromDataGrid()
        WriteToDeviceLatchMatrix()
        ' This is checked after the latch write, so a failed main write replaces any "Write
        ' Successfull" text the latch write showed.
        If Not matrixWriteOk Then
            TlStrp_ReadState.Text = "Write Fail"
        End If
        BtnClearScreen.Enabled = True
        BtnReadMatrix.Enabled = True
        Tmr_Scada.Enabled = True

    End Sub


    ''' <summary>
    ''' Unpacks Matrix_Buff into MBWrRegBuf and writes it to &amp;H1140, the address
    ''' ReadFromDeviceMatrix reads. It sets matrixWriteOk from the result and leaves the "Write
    ''' Started" text for later code to replace.
    ''' </summary>
    Private Sub WriteToDeviceMatrix()
        Dim Result As Integer

        Try

            Result = UnLockDevCnfgRdPassWord()
            If Result = 1 Then
                ConvertUIntegerArrayToUshortArray(Matrix_Buff, MBWrRegBuf)
                SetMBVars(&H1140S, 64, 5)
                Call SetPrgrssBrVal(True, 64, 10, 1, 0)
                TlStrp_ReadState.Text = "Write Started"
                ReadSequenceSuccesfullyDone = False
                Result = Glb_WriteMultiRegister()
                matrixWriteOk = (Result = 1)
            End If
            Main_TabLeft.Enabled = True
            Call Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Catch Exp As Exception

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteToDeviceMatrix() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Unpacks LatchMatrix_Buff into MBWrRegBuf, overwriting the words the main write just sent,
    ''' and writes them to &amp;H1280.
    ''' </summary>
    Private Sub WriteToDeviceLatchMatrix()
        Dim Result As Integer

        Try

            Result = UnLockDevCnfgRdPassWord()
            If Result = 1 Then
                ConvertUIntegerArrayToUshortArray(LatchMatrix_Buff, MBWrRegBuf)
                SetMBVars(&H1280S, 64, 5)
                ReadSequenceSuccesfullyDone = False
                Result = Glb_WriteMultiRegister()
                ' The status text and progress reset here are driven only by the latch write's
                ' Result. BtnWriteMatrix_Click checks the matrix write afterwards.
                If Result = 1 Then


                    TlStrp_ReadState.Text = "Write Successfull"
                    If Not Me.IsDisposed Then
                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If

                Else

                    TlStrp_ReadState.Text = "Write Fail"
                    If Not Me.IsDisposed Then
                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If

                End If
            End If
            ' This is reached on every path without an exception, including a failed unlock, which
            ' leaves the status text unchanged.
            Main_TabLeft.Enabled = True
            Call Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Catch Exp As Exception

            If (0) Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteToDeviceLatchMatrix() -->" & vbNewLine & Exp.Message, MsgBxPrgTitleStr,
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
