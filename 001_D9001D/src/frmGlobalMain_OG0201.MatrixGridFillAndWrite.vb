' Shows two bit tables, Matrix_Buff and LatchMatrix_Buff, in DataGrid_Matix, and writes both back
' to the device. Both are walked the same way: 40 blocks of four 32-bit words (21 output slots,
' then 10 LED slots, both filtered by a count, then 9 blocks always shown). Each shown block fills
' the next grid column, and each enabled row bit fills the next grid row. The matrix fill marks
' set bits with ▪; the latch fill, run after it, turns ▪ into ▣ or writes ▢. The write button
' pauses Tmr_Scada and sends the matrix before the latch table, whose status text depends on the
' matrix result.
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management

Imports System.ComponentModel 'use even if the Class is not a Control 


Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "DataGrid Latch Matrix"

    ''' <summary>
    ''' Overlays LatchMatrix_Buff on the grid. Only cells whose bit is set are written: a cell
    ''' already holding the matrix mark ▪ becomes ▣, and any other becomes ▢, both in a 12-point
    ''' font. Cells with clear bits keep whatever they held, so the combined marks depend on
    ''' FillDataGridMatrixData having filled the grid first.
    ''' </summary>
    Private Sub FillDataGridLatchMatrixData()

        Try

            Dim PositionBit As Boolean = False
            ' DataIndex is the word position in the buffer. It advances by exactly four per block,
            ' shown or skipped, and ends at 160 after the 40 blocks, which is within Byte range.
            Dim DataIndex As Byte = 0
            ' GxIndex is the grid column and only advances for shown blocks, so hidden outputs or
            ' LEDs leave no empty columns. Example: with outputCount 2 and ledCount 1, LED 0 lands
            ' in column 2 and the nine trailing blocks in columns 3 to 11.
            Dim GxIndex As Byte = 0
            Dim ledCntLocIndex As Byte
            Dim outputCntLocIndex As Byte
            Dim rwCntGlRowIndex As Byte
            Dim ledCntLocBitPerWordCntIndex As Byte

            Dim gyLoc As Byte
            Dim gxLoc As Byte

            Dim gyGlobal As Byte
            Dim gxGlobal As Byte

            Dim outputCntLocBitPerWordCntIndex As Byte

            Dim ledCntGlobRowIndex As Byte

            Dim ledCntGlobBitPerWordCntIndex As Byte

            ' Output slots: 21 blocks of four words, of which only the first outputCount are
            ' shown. Example: outputCount 2 uses words 0 to 7, then skips the other 19 slots at
            ' four words each, so the LED section starts at word 84.
            For outputCntLocIndex = 0 To 20

                ' gyLoc is the bit shift inside the current word and gxLoc the grid row; both
                ' restart for every block.
                gyLoc = 0
                gxLoc = 0

                If outputCntLocIndex < MBVariable.outputCount Then

                    ' First word of the block: bit n stands for row n, shown only if n is below
                    ' inputCount and that row is enabled.
                    For outputCntLocBitPerWordCntIndex = 0 To 31

                        'For 32 bit step.
                        If ((outputCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            ' At the first bit the shift starts at bit 0 of the block's first
                            ' word.
                            gyLoc = 0
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (LatchMatrix_Buff(DataIndex) >> gyLoc) Mod 2

                        ' VB's And evaluates every operand, so
                        ' IEC104ProtectionRowsEnableDisableTable is indexed even for rows past
                        ' inputCount; it needs entries up to index 127. PositionBit is the low bit
                        ' after shifting, so it is True when bit gyLoc of the word is set.
                        If (outputCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            ' ▪ is the mark written by the matrix fill. A latched bit on a matrix
                            ' cell becomes ▣, and on any other cell ▢.
                            If DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪" Then
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▣"
                            Else
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▢"
                            End If
                        Else

                        End If

                        ' Grid rows count enabled rows only: gxLoc advances for every enabled row
                        ' whether its bit is set or not, and a disabled row takes no grid row.
                        ' Example: enable entries 1, 0, 1 map bits 0 and 2 to grid rows 0 and 1.
                        If (outputCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1
                    Next

                    ' Words two to four of the block hold rows 32 to 127. These rows are checked
                    ' only against the enable table, not against inputCount.
                    outputCntLocBitPerWordCntIndex = 32
                    Do

                        'For 32 bit step.
                        If ((outputCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                            ' DataIndex was left on the block's first word, so at 32, 64 and 96
                            ' the shift restarts and DataIndex moves on to the second, third and
                            ' fourth word.
                            DataIndex = DataIndex + 1
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (LatchMatrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            If DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪" Then
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▣"
                            Else
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▢"
                            End If
                        Else

                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1

                        outputCntLocBitPerWordCntIndex = outputCntLocBitPerWordCntIndex + 1

                    Loop While outputCntLocBitPerWordCntIndex <= 127
                    ' Steps past the block's fourth word, so the next block starts four words
                    ' after this one.
                    DataIndex = DataIndex + 1
                    GxIndex = GxIndex + 1

                Else
                    ' Hidden block: skip its four words without using a grid column.
                    DataIndex = DataIndex + 4
                End If
            Next

            ' LED slots: 10 blocks after the 21 output slots, laid out and skipped exactly like
            ' output blocks, with ledCount deciding which are shown.
            For ledCntLocIndex = 0 To 9

                gyLoc = 0
                gxLoc = 0

                If ledCntLocIndex < MBVariable.ledCount Then

                    For ledCntLocBitPerWordCntIndex = 0 To 31

                        'For 32 bit step.
                        If ((ledCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (LatchMatrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (ledCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                            If DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪" Then
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▣"
                            Else
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▢"
                            End If
                        Else

                        End If

                        If (ledCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1
                    Next

                    ledCntLocBitPerWordCntIndex = 32

                    Do

                        'For 32 bit step.
                        If ((ledCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                            DataIndex = DataIndex + 1
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (LatchMatrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)
                            If DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪" Then
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▣"
                            Else
                                DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▢"
                            End If
                        Else

                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1

                        ledCntLocBitPerWordCntIndex = ledCntLocBitPerWordCntIndex + 1

                    Loop While ledCntLocBitPerWordCntIndex <= 127

                    ' The next LED block starts four words after this one.
                    DataIndex = DataIndex + 1
                    GxIndex = GxIndex + 1
                Else
                    DataIndex = DataIndex + 4
                End If
            Next

            ' The nine trailing blocks are always shown, with no count check, and take the grid
            ' columns after the last shown LED column.
            For rwCntGlRowIndex = 0 To 8

                gyGlobal = 0
                gxGlobal = 0

                For ledCntGlobRowIndex = 0 To 31

                    'For 32 bit step.

                    If ((ledCntGlobRowIndex Mod 32) = 0) Then
                        gyGlobal = 0
                    Else

                    End If
                    'For 32 bit step

                    PositionBit = (LatchMatrix_Buff(DataIndex) >> gyGlobal) Mod 2

                    If (ledCntGlobRowIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobRowIndex) = "1") And PositionBit Then

                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)
                        If DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▪" Then
                            DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▣"
                        Else
                            DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▢"
                        End If
                    Else

                    End If

                    If (ledCntGlobRowIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobRowIndex) = "1") Then
                        gxGlobal = gxGlobal + 1
                    Else

                    End If

                    gyGlobal = gyGlobal + 1
                Next
                ' Rows 32 to 127 of a trailing block, with the same word stepping as the output
                ' and LED blocks.
                ledCntGlobBitPerWordCntIndex = 32

                Do

                    'For 32 bit step.
                    If ((ledCntGlobBitPerWordCntIndex Mod 32) = 0) Then
                        gyGlobal = 0
                        DataIndex = DataIndex + 1
                    Else

                    End If
                    'For 32 bit step

                    PositionBit = (LatchMatrix_Buff(DataIndex) >> gyGlobal) Mod 2

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobBitPerWordCntIndex) = "1") And PositionBit Then

                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)

                        If DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▪" Then
                            DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▣"
                        Else
                            DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▢"
                        End If
                    Else

                    End If

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobBitPerWordCntIndex) = "1") Then
                        gxGlobal = gxGlobal + 1
                    Else

                    End If

                    gyGlobal = gyGlobal + 1

                    ledCntGlobBitPerWordCntIndex = ledCntGlobBitPerWordCntIndex + 1

                Loop While ledCntGlobBitPerWordCntIndex <= 127
                ' After the ninth block DataIndex stands at 160, four words for each of the 40
                ' slots.
                DataIndex = DataIndex + 1
                GxIndex = GxIndex + 1

            Next

        Catch ex As Exception
            ' The message box branch is never taken. Any exception, such as a row or column index
            ' past the grid's size, ends the fill silently and leaves the cells written so far in
            ' place.
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/FillDataGridForMatrixData() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

            End If
        End Try

    End Sub

#End Region

#Region "Write Device Matrix"

    ''' <summary>
    ''' Tmr_Scada stays stopped for the whole sequence. The matrix is written first because its
    ''' result sets the status text that the latch write then keeps or replaces. Each write method
    ''' also re-enables Main_TabLeft and the read/write buttons, so that happens twice per click.
    ''' </summary>
    Private Sub BtnWriteMatrix_Click(sender As Object, e As System.EventArgs) Handles BtnWriteMatrix.Click
        Tmr_Scada.Enabled = False
        GetMatrixDataFromDataGrid()
        WriteToDeviceMatrix()
        GetLatchMatrixDataFromDataGrid()
        WriteToDeviceLatchMatrix()
        Tmr_Scada.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends LatchMatrix_Buff to the device through MBVariable.MBWrRegBuf. The progress bar call
    ''' with False follows every outcome (success, failed write or failed unlock), as long as the
    ''' form is not disposed.
    ''' </summary>
    Private Sub WriteToDeviceLatchMatrix()

        Dim OpRez As Integer

        Try

            ' Access is unlocked separately for each write. Any result other than 1 skips the
            ' write and reports a failure.
            OpRez = UnLockDevCnfgRdPassWord()

            If OpRez = 1 Then

                ConvertUIntegerArrayToUshortArray(LatchMatrix_Buff, MBVariable.MBWrRegBuf)

                ' Same second and third arguments as the matrix write; only the first differs,
                ' 4736 here against 4416 there.
                MBVariable.SetMBVars(4736, 64, 5)

                ' Cleared before every write attempt, whatever its outcome.
                ReadSequenceSuccesfullyDone = False

                OpRez = MBVariable.Glb_WriteMultiRegister()

                If OpRez = 1 Then
                    If TlStrp_ReadState.Text <> "Write Fail" Then TlStrp_ReadState.Text = "Write Successfull"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    TlStrp_ReadState.Text = "Write Fail"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If

            Else
                TlStrp_ReadState.Text = "Write Fail"
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If

            ' Runs after success and failure alike, so the tab and buttons become usable again
            ' whatever the device answered. An exception skips it, and the catch below leaves them
            ' as they were.
            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

        Catch ex As Exception
            ' The message box branch is disabled, so exceptions here are dropped silently.
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteToDeviceLatchMatrix() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sends Matrix_Buff the same way as the latch write, apart from the first SetMBVars argument.
    ''' It also starts the progress bar with True and sets the "Write Started" status that the latch
    ''' write later updates.
    ''' </summary>
    Private Sub WriteToDeviceMatrix()

        Dim OpRez As Integer

        Try

            OpRez = UnLockDevCnfgRdPassWord()

            If OpRez = 1 Then

                ConvertUIntegerArrayToUshortArray(Matrix_Buff, MBVariable.MBWrRegBuf)

                MBVariable.SetMBVars(4416, 64, 5)

                ' This is the only progress bar call in this method; the closing call with False
                ' comes from WriteToDeviceLatchMatrix.
                SetPrgrssBrVal(True, 64, 10, 1, 0)

                TlStrp_ReadState.Text = "Write Started"

                ReadSequenceSuccesfullyDone = False

                OpRez = MBVariable.Glb_WriteMultiRegister()

                ' A failed matrix write sets "Write Fail", which a successful latch write keeps.
                ' Otherwise the status keeps "Write Started" until the latch write replaces it.
                If OpRez = 1 Then
                Else
                    TlStrp_ReadState.Text = "Write Fail"
                End If

            Else
                ' Unlock failed, so nothing is written.
                TlStrp_ReadState.Text = "Write Fail"
            End If

            ' The tab and buttons are re-enabled here already, before the latch write runs.
            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

        Catch ex As Exception
            ' As in the other methods, the message box is never shown, so exceptions are dropped
            ' silently.
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteToDeviceMatrix() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

            End If
        End Try

    End Sub

#End Region

#Region "DataGrid Matrix"


    ''' <summary>
    ''' Writes the matrix layer: each set bit on a shown row puts ▪ in a 16-point font in its cell,
    ''' and cells for clear bits are not touched. Block layout, skipping and row compaction match
    ''' FillDataGridLatchMatrixData step for step. The two layers land on the same cells only while
    ''' both walks stay identical.
    ''' </summary>
    Private Sub FillDataGridMatrixData()

        Try

            Dim PositionBit As Boolean = False
            Dim DataIndex As Byte = 0
            Dim GxIndex As Byte = 0
            Dim ledCntLocIndex As Byte
            Dim outputCntLocIndex As Byte
            Dim rwCntGlRowIndex As Byte
            Dim ledCntLocBitPerWordCntIndex As Byte

            Dim gyLoc As Byte
            Dim gxLoc As Byte

            Dim gyGlobal As Byte
            Dim gxGlobal As Byte

            Dim outputCntLocBitPerWordCntIndex As Byte

            Dim ledCntGlobRowIndex As Byte

            Dim ledCntGlobBitPerWordCntIndex As Byte

            ' Output slots, four words each. A slot at or past outputCount is skipped by four
            ' words and gets no column.
            For outputCntLocIndex = 0 To 20

                gyLoc = 0
                gxLoc = 0

                If outputCntLocIndex < MBVariable.outputCount Then

                    For outputCntLocBitPerWordCntIndex = 0 To 31

                        'For 32 bit step.
                        If ((outputCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (Matrix_Buff(DataIndex) >> gyLoc) Mod 2

                        ' A set bit on an enabled row within inputCount gets the mark; a clear bit
                        ' leaves the cell's earlier value.
                        If (outputCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪"
                        Else

                        End If

                        If (outputCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1
                    Next

                    ' Rows 32 to 127 with the same word stepping and no inputCount check, as in
                    ' the latch fill.
                    outputCntLocBitPerWordCntIndex = 32
                    Do

                        'For 32 bit step.
                        If ((outputCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                            DataIndex = DataIndex + 1
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (Matrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪"
                        Else

                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1

                        outputCntLocBitPerWordCntIndex = outputCntLocBitPerWordCntIndex + 1

                    Loop While outputCntLocBitPerWordCntIndex <= 127
                    DataIndex = DataIndex + 1
                    GxIndex = GxIndex + 1

                Else
                    DataIndex = DataIndex + 4
                End If
            Next

            ' LED slots follow the 21 output slots, with the same layout and skipping.
            For ledCntLocIndex = 0 To 9

                gyLoc = 0
                gxLoc = 0

                If ledCntLocIndex < MBVariable.ledCount Then

                    For ledCntLocBitPerWordCntIndex = 0 To 31

                        'For 32 bit step.
                        If ((ledCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (Matrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (ledCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪"
                        Else

                        End If

                        If (ledCntLocBitPerWordCntIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1
                    Next

                    ledCntLocBitPerWordCntIndex = 32

                    Do

                        'For 32 bit step.
                        If ((ledCntLocBitPerWordCntIndex Mod 32) = 0) Then
                            gyLoc = 0
                            DataIndex = DataIndex + 1
                        Else

                        End If
                        'For 32 bit step.

                        PositionBit = (Matrix_Buff(DataIndex) >> gyLoc) Mod 2

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") And PositionBit Then

                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(gxLoc).Cells(GxIndex).Value = "▪"
                        Else

                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntLocBitPerWordCntIndex) = "1") Then
                            gxLoc = gxLoc + 1
                        Else

                        End If

                        gyLoc = gyLoc + 1

                        ledCntLocBitPerWordCntIndex = ledCntLocBitPerWordCntIndex + 1

                    Loop While ledCntLocBitPerWordCntIndex <= 127

                    DataIndex = DataIndex + 1
                    GxIndex = GxIndex + 1
                Else
                    DataIndex = DataIndex + 4
                End If
            Next

            ' Nine trailing blocks, always shown.
            For rwCntGlRowIndex = 0 To 8

                gyGlobal = 0
                gxGlobal = 0

                For ledCntGlobRowIndex = 0 To 31

                    'For 32 bit step.

                    If ((ledCntGlobRowIndex Mod 32) = 0) Then
                        gyGlobal = 0
                    Else

                    End If
                    'For 32 bit step

                    PositionBit = (Matrix_Buff(DataIndex) >> gyGlobal) Mod 2

                    If (ledCntGlobRowIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobRowIndex) = "1") And PositionBit Then

                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▪"
                    Else

                    End If

                    If (ledCntGlobRowIndex < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobRowIndex) = "1") Then
                        gxGlobal = gxGlobal + 1
                    Else

                    End If

                    gyGlobal = gyGlobal + 1
                Next
                ledCntGlobBitPerWordCntIndex = 32

                Do

                    'For 32 bit step.
                    If ((ledCntGlobBitPerWordCntIndex Mod 32) = 0) Then
                        gyGlobal = 0
                        DataIndex = DataIndex + 1
                    Else

                    End If
                    'For 32 bit step

                    PositionBit = (Matrix_Buff(DataIndex) >> gyGlobal) Mod 2

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobBitPerWordCntIndex) = "1") And PositionBit Then

                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                        DataGrid_Matix.Rows(gxGlobal).Cells(GxIndex).Value = "▪"
                    Else

                    End If

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(ledCntGlobBitPerWordCntIndex) = "1") Then
                        gxGlobal = gxGlobal + 1
                    Else

                    End If

                    gyGlobal = gyGlobal + 1

                    ledCntGlobBitPerWordCntIndex = ledCntGlobBitPerWordCntIndex + 1

                Loop While ledCntGlobBitPerWordCntIndex <= 127
                ' Ends at word 160 after all 40 slots.
                DataIndex = DataIndex + 1
                GxIndex = GxIndex + 1

            Next

        Catch ex As Exception
            ' Never shown; errors stop the fill silently with the marks written so far kept.
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/FillDataGridForMatrixData() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

            End If
        End Try

    End Sub

#End Region

End Class
End Namespace
