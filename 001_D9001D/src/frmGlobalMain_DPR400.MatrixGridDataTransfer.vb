' Moves a routing matrix between the bit buffers Matrix_Buff and LatchMatrix_Buff and the grid
' DataGrid_Matix. Each grid row is an enabled bit position, and each column is an active output,
' LED or input slot. The buffers hold 40 slots of four words each, with bits 0 to 31 of every word
' in use: 16 output slots, then 16 LED slots, then 8 input slots. Every method walks the slots in
' that order and steps over unused slots, so word offsets stay fixed while the columns are packed
' together. FillDataGridMatrixData draws marks from Matrix_Buff, and the two Get methods rebuild
' the buffers from those marks, so MBVariable's counts and enable table must not change between a
' fill and a read-back.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits Form

#Region "VARIABLES"
#End Region

    ''' <summary>
    ''' Only sets cells whose bit is 1 and leaves cells for 0 bits as they are, so marks from an
    ''' earlier fill stay unless the grid is blanked first, for example by ClearMatrix. Reads only
    ''' Matrix_Buff, so every mark is drawn as "▪".
    ''' </summary>
    Private Sub FillDataGridMatrixData()
        Try
            ' b is the word index into Matrix_Buff, starting at 0. It reaches 160 after all 40
            ' slots (40 × 4), which still fits a Byte. ci is the next packed grid column.
            Dim b As Byte
            Dim m As Boolean = False
            Dim ci As Byte = 0 'column count for datagrid

            ' Output slots take words 0 to 63. Only slots below outputCount get a column: with
            ' outputCount = 4, outputs fill columns 0 to 3 and slots 4 to 15 only move b on.
            For y As Byte = 0 To 15 'Output NB
                ' k is the bit within the current word and j is the grid row. Rows are counted
                ' only for enabled positions, so they are packed: with inputCount = 3, table
                ' entries 0 to 2 and 32 set to "1" and 33 to 127 not "1", bits 0, 1, 2 and 32 map
                ' to rows 0 to 3.
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.outputCount Then
                    ' Bits 0 to 31 sit in the slot's first word and are rows only when z is below
                    ' inputCount as well as enabled in the table.
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        If z Mod 32 = 0 Then k = 0 'DO NOT REMOVE
                        ' Shifting right by k and taking Mod 2 isolates bit k, and CBool turns a 1
                        ' into True.
                        m = CBool((Matrix_Buff(b) >> k) Mod 2)
                        ' These are And, not AndAlso, so the table entry for z is read even when z
                        ' is not below inputCount; the table therefore needs entries 0 to 127.
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                            ' Each marked cell gets a 16-point Verdana font so the mark is large.
                            ' A new Font is created for every mark.
                            DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular) 'shape and size of x command : should be same for all ▪▣x×
                            DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" 'displayed character: output will be hidden if it is the case
                        End If
                        ' The row counter moves on for every enabled position, set or not, so a
                        ' bit position keeps the same row in every column.
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    ' Bits 32 to 127 need only the table entry. At z = 32, 64 and 96 the next word
                    ' starts, so b moves on and k restarts: bit 32 of slot s is bit 0 of word
                    ' s*4+1, and bit 127 is bit 31 of word s*4+3.
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        m = CBool((Matrix_Buff(b) >> k) Mod 2) 'access bit
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                            DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(j).Cells(ci).Value = "▪"
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    ' Steps past the slot's fourth word, so each slot uses exactly four words.
                    b += 1
                    ci += 1
                Else
                    ' An unused slot keeps its four words in the buffer but gets no column, so ci
                    ' is not advanced.
                    b += 4
                End If
            Next

            ' LED slots take words 64 to 127 and get the columns right after the outputs:
            ' outputCount = 4 and ledCount = 2 give LED columns 4 and 5.
            For y As Byte = 0 To 15 'Led NB 
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.ledCount Then
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        If z Mod 32 = 0 Then k = 0
                        m = CBool((Matrix_Buff(b) >> k) Mod 2)
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                            DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(j).Cells(ci).Value = "▪"
                        End If
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        m = CBool((Matrix_Buff(b) >> k) Mod 2)
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                            DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            DataGrid_Matix.Rows(j).Cells(ci).Value = "▪"
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    b += 1
                    ci += 1
                Else
                    b += 4
                End If
            Next
            ' All 8 input slots always get a column and take words 128 to 159; in the example
            ' above they fill columns 6 to 13. The grid needs at least that many columns, and as
            ' many rows as there are enabled positions.
            For i1 As Byte = 0 To 7 'Input NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                For z As Byte = 0 To 31
                    If z Mod 32 = 0 Then k = 0
                    m = CBool((Matrix_Buff(b) >> k) Mod 2)
                    If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                        DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                        DataGrid_Matix.Rows(j).Cells(ci).Value = "▪"
                    End If
                    If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                For z As Byte = 32 To 127
                    If z Mod 32 = 0 Then
                        k = 0
                        b += 1
                    End If
                    m = CBool((Matrix_Buff(b) >> k) Mod 2)
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" And m Then
                        DataGrid_Matix.Rows(j).Cells(ci).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                        DataGrid_Matix.Rows(j).Cells(ci).Value = "▪"
                    End If
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                b += 1
                ci += 1
            Next
        Catch ex As Exception
            ' Any exception, such as a row or column index beyond the grid, ends the method with
            ' the grid only partly filled. The call under If False never runs, so no message is
            ' shown.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/FillDataGridForMatrixData() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Matrix_Buff from the grid by the same walk as FillDataGridMatrixData. A cell
    ''' holding "▪" or "▣" sets the bit for its row and column, and any other value leaves that bit
    ''' 0.
    ''' </summary>
    Private Sub GetMatrixDataFromDataGrid()
        Try
            Dim b As Byte = 0
            Dim m As Boolean = False
            Dim ci As Byte = 0
            ' The buffer must be cleared first because bits are only ever ORed in; unused slots
            ' and unmarked cells therefore end as 0.
            Array.Clear(Matrix_Buff, 0, Matrix_Buff.Length) 'Clear the entire buffer

            For y As Byte = 0 To 15 'Output NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.outputCount Then
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        ' AndAlso comes after the row test, so the cell is read only for positions
                        ' that own a row.
                        If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            ' 1UI << k is bit k of the current word. For example, a mark at bit 32
                            ' of output slot 1 sets word 5 to 1.
                            Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                        End If
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        ' Positions 32 to 127 are rows whenever the table enables them, matching
                        ' the fill walk.
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    b += 1
                    ci += 1
                Else
                    ' Unused output slots stay zero because of the clear above.
                    b += 4
                End If
            Next

            ' LED columns follow the output columns, just as in the fill walk.
            For y As Byte = 0 To 15 'Led NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.ledCount Then
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                        End If
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    b += 1
                    ci += 1
                Else
                    b += 4
                End If
            Next

            ' Input slots fill words 128 to 159, so the buffer needs at least 160 entries.
            For i1 As Byte = 0 To 7 'Input NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                For z As Byte = 0 To 31
                    If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                        Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                    End If
                    If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                For z As Byte = 32 To 127
                    If z Mod 32 = 0 Then
                        k = 0
                        b += 1
                    End If
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▪" Or DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                        Matrix_Buff(b) = Matrix_Buff(b) Or 1UI << k
                    End If
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                b += 1
                ci += 1
            Next
        Catch ex As Exception
            ' An error stops the walk and leaves Matrix_Buff partly rebuilt, with no message
            ' shown.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/GetMatrixDataFromDataGrid() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same walk as GetMatrixDataFromDataGrid but writes LatchMatrix_Buff and sets a bit
    ''' only for "▣". A "▣" cell is therefore set in both buffers, while a "▪" cell appears only in
    ''' Matrix_Buff.
    ''' </summary>
    Private Sub GetLatchMatrixDataFromDataGrid()
        Try
            Dim b As Byte = 0
            Dim m As Boolean = False
            Dim ci As Byte = 0
            ' Cleared first for the same reason: bits are only ORed in.
            Array.Clear(LatchMatrix_Buff, 0, LatchMatrix_Buff.Length) 'Clear the entire buffer

            For y As Byte = 0 To 15 'Output NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.outputCount Then
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                        End If
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    b += 1
                    ci += 1
                Else
                    b += 4
                End If
            Next

            ' LED slots, with the same column packing as the other two walks.
            For y As Byte = 0 To 15 'Led NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                If y < MBVariable.ledCount Then
                    For z As Byte = 0 To 31 'Input belonging to output NB. 0-31 8bits field
                        If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                        End If
                        If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    For z As Byte = 32 To 127
                        If z Mod 32 = 0 Then
                            k = 0
                            b += 1
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                            LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                        End If
                        If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                        k += 1
                    Next
                    b += 1
                    ci += 1
                Else
                    b += 4
                End If
            Next

            ' Input slots, words 128 to 159, always one column each.
            For i1 As Byte = 0 To 7 'Input NB
                Dim k As Byte = 0
                Dim j As Byte = 0
                For z As Byte = 0 To 31
                    If MBVariable.inputCount > z And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                        LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                    End If
                    If z < MBVariable.inputCount And MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                For z As Byte = 32 To 127
                    If z Mod 32 = 0 Then
                        k = 0
                        b += 1
                    End If
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" AndAlso (DataGrid_Matix.Rows(j).Cells(ci).Value = "▣") Then
                        LatchMatrix_Buff(b) = LatchMatrix_Buff(b) Or 1UI << k
                    End If
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable(z) = "1" Then j += 1
                    k += 1
                Next
                b += 1
                ci += 1
            Next
        Catch ex As Exception
            ' An error here leaves LatchMatrix_Buff partly rebuilt, with no message shown.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/GetLatchMatrixDataFromDataGrid() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sets every cell of every row and column to an empty string. Afterwards the Get methods find
    ''' no marks and produce all-zero buffers, and a fill starts from a blank grid.
    ''' </summary>
    Private Sub ClearMatrix()
        Try
            For x As Integer = 0 To DataGrid_Matix.Columns.Count - 1
                For y As Integer = 0 To DataGrid_Matix.Rows.Count - 1
                    DataGrid_Matix.Rows(y).Cells(x).Value = ""
                Next
            Next
        Catch ex As Exception
            ' Errors are swallowed; the call under If False never runs.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ClearMatrix()-->")
        End Try
    End Sub
    ''' <summary>
    ''' Draws 27 blue, one-pixel horizontal lines across the grid's width at y = 10, 30, … 530; the
    ''' loop stops there because 550 exceeds 540.
    ''' </summary>
    Private Sub DataGridCreateLines()
        Try
            ' The lines come from CreateGraphics, outside the control's own painting, so a later
            ' repaint of the grid can paint over them. Using disposes the Graphics and the Pen
            ' afterwards.
            Using gfx As Graphics = DataGrid_Matix.CreateGraphics, pen As New Pen(Color.Blue, 1)
            For i As Integer = 10 To 540 Step 20
                gfx.DrawLine(pen, 1, i, DataGrid_Matix.Width - 1, i)
            Next
            End Using
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/DataGridCreateLines()-->")
        End Try
    End Sub
End Class
End Namespace
