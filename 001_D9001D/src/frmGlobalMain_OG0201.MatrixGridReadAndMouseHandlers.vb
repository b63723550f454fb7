' Reads the on-screen connection matrix into two bit buffers and handles the mouse gestures that
' edit it. A left click puts "▪" into an empty cell, a right click puts "▣", and a double click
' empties the cell again. GetMatrixDataFromDataGrid packs every marked cell into Matrix_Buff, and
' GetLatchMatrixDataFromDataGrid packs only "▣" cells into LatchMatrix_Buff, using the same
' layout. Both map grid rows and columns to bit slots through MBVariable's outputCount, ledCount,
' inputCount and IEC104ProtectionRowsEnableDisableTable, so those values must describe the grid as
' it was built when either method runs.
Imports System
Imports System.IO.Ports
Imports System.Management
Imports TellaZaVariables.Variables
Imports D9001D
Imports System.Xml.XPath
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ' for data grid mouse right & left click events


    Private Sub GetMatrixDataFromDataGrid()
        ' Each matrix column takes four consecutive buffer elements of 32 bits, covering 128 row
        ' slots, so slot s lands in element start + s \ 32 at bit s Mod 32. Any exception, such as
        ' a grid with fewer rows or columns than the counts imply, ends the walk silently with
        ' only the bits set so far.
        Try
            Dim buff As Byte = 0    'for matrix buffer byte counter
            Dim setBit As Boolean = False    'is bit set
            Dim column As Byte = 0    'for matrix grid column counter

            ' Bits are only ever ORed in below, so clearing first is what turns an emptied cell
            ' into a zero bit; without it, earlier marks would stay set.
            Array.Clear(Matrix_Buff, 0, Matrix_Buff.Length)

            ' Up to 21 output columns. Each index reserves four elements whether or not the output
            ' exists, so output k always starts at element 4 * k.
            For inputs As Byte = 0 To 20

                ' bitPos is the bit within the current element. line is the grid row, which
                ' advances only for slots that have a row in the grid.
                Dim bitPos As Byte = 0
                Dim line As Byte = 0

                ' Only outputs below outputCount have a grid column, so column advances only
                ' inside this branch.
                If MBVariable.outputCount > inputs Then

                    ' 1st 4bytes OUTPUTS1-4, 0x21 0x22
                    For outputs As Byte = 0 To 31
                        'Set new bit (+) with current line text
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) AndAlso ((DataGrid_Matix.Rows(line).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line).Cells(column).Value = "▣")) Then
                            ' The shift binds before Or, so this sets a single bit. The earlier
                            ' test uses And, but AndAlso keeps the cell from being read unless the
                            ' slot has a grid row, which keeps line in range.
                            Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitPos
                        End If
                        ' The first 32 slots count as rows only when below inputCount and enabled.
                        ' Example: inputCount 3 with slots 0 to 2 enabled gives rows 0 to 2, so an
                        ' enabled slot 32 maps to grid row 3.
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    ' INPUTS1-64, 0x23 0x24 0x25 0x26
                    For inputs2 As Byte = 32 To 127
                        ' At slots 32, 64 and 96 the walk moves to the next element and restarts
                        ' at bit 0. Example: for output 2, which starts at element 8, slot 40 sets
                        ' element 9 bit 8 and slot 100 sets element 11 bit 4.
                        If (inputs2 Mod 32) = 0 Then
                            bitPos = 0
                            buff = buff + 1
                        End If

                        'Set new bit (+) with current line text
                        If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") AndAlso ((DataGrid_Matix.Rows(line).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line).Cells(column).Value = "▣"))) Then
                            Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitPos
                        End If

                        ' Slots 32 to 127 need only the enable flag and ignore inputCount.
                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    ' The slot loop leaves buff on the column's fourth element, so adding one
                    ' moves to the first element of the next column.
                    buff = buff + 1
                    column = column + 1

                Else
                    ' A missing output still uses four elements. With outputCount 5, for example,
                    ' outputs 5 to 20 are skipped and the LED section still begins at element 84.
                    buff = buff + 4
                End If
            Next

            'LATCH OUTPUTS1-40, 0x47 0x48 0x49 0x4A 0x4B
            For leds As Byte = 0 To 9

                Dim bitPos As Byte = 0
                Dim line As Byte = 0

                ' Up to 10 LED columns use the same row mapping, in elements 84 to 123, present
                ' only below ledCount. Their grid columns follow directly after the last output
                ' column.
                If MBVariable.ledCount > leds Then

                    For outputs As Byte = 0 To 31
                        ' Set new bit (+) with current line text
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) AndAlso ((DataGrid_Matix.Rows(line).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line).Cells(column).Value = "▣")) Then
                            Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitPos
                        End If
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    ' LEDS-40, 0x4C 0x4D 0x4E 0x4F 0x50
                    For leds2 As Byte = 32 To 127
                        If (leds2 Mod 32) = 0 Then
                            bitPos = 0
                            buff = buff + 1
                        End If

                        ' Set new bit (+) with current line text
                        If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(leds2) = "1") AndAlso ((DataGrid_Matix.Rows(line).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line).Cells(column).Value = "▣"))) Then
                            Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitPos
                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(leds2) = "1") Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    buff = buff + 1
                    column = column + 1

                Else
                    buff = buff + 4
                End If
            Next

            ' LEDS-64, 0x51 0x52 0x53 0x54
            For leds As Byte = 0 To 8
                ' These nine columns have no count check, so each always takes a grid column and
                ' four elements, ending at element 159. The grid must have them after the output
                ' and LED columns, or the indexing throws and the later elements stay zero.
                Dim bitCntr As Byte = 0
                Dim line2 As Byte = 0

                For inputs2 As Byte = 0 To 31
                    If ((MBVariable.inputCount > inputs2) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1")) AndAlso ((DataGrid_Matix.Rows(line2).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line2).Cells(column).Value = "▣")) Then
                        Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitCntr
                    End If

                    If ((MBVariable.inputCount > inputs2) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1")) Then
                        line2 = line2 + 1
                    End If
                    bitCntr = bitCntr + 1
                Next

                For inputs2 As Byte = 32 To 127
                    If (inputs2 Mod 32) = 0 Then
                        bitCntr = 0
                        buff = buff + 1
                    End If

                    'Set new bit (+) with current line text
                    If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") AndAlso ((DataGrid_Matix.Rows(line2).Cells(column).Value = "▪") Or (DataGrid_Matix.Rows(line2).Cells(column).Value = "▣"))) Then
                        Matrix_Buff(buff) = Matrix_Buff(buff) Or 1UI << bitCntr
                    End If

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") Then
                        line2 = line2 + 1
                    End If
                    bitCntr = bitCntr + 1
                Next

                ' Same step as for outputs: from the column's fourth element to the next column's
                ' first.
                buff = buff + 1
                column = column + 1
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Makes the same walk and element layout as GetMatrixDataFromDataGrid, but sets a bit only for
    ''' "▣" cells. So, read from the same grid, every bit set in LatchMatrix_Buff is also set in
    ''' Matrix_Buff.
    ''' </summary>
    Private Sub GetLatchMatrixDataFromDataGrid()
        Try
            Dim buff As Byte = 0    'for matrix buffer byte counter
            Dim setBit As Boolean = False    'is bit set
            Dim column As Byte = 0    'for matrix grid column counter

            ' Clearing is required here too, because bits are only ever ORed in.
            Array.Clear(LatchMatrix_Buff, 0, LatchMatrix_Buff.Length)

            For inputs As Byte = 0 To 20

                Dim bitPos As Byte = 0
                Dim line As Byte = 0

                ' Absent outputs skip four elements in the else branch, so latch element positions
                ' match those of Matrix_Buff.
                If MBVariable.outputCount > inputs Then

                    ' 1st 4bytes OUTPUTS1-4, 0x70 0x71
                    For outputs As Byte = 0 To 31
                        'Set new bit (+) with current line text
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) AndAlso (DataGrid_Matix.Rows(line).Cells(column).Value = "▣") Then
                            LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitPos
                        End If
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    ' INPUTS1-64, 0x72 0x73 0x74 0x75
                    For inputs2 As Byte = 32 To 127
                        If (inputs2 Mod 32) = 0 Then
                            bitPos = 0
                            buff = buff + 1
                        End If

                        'Set new bit (+) with current line text
                        If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") AndAlso (DataGrid_Matix.Rows(line).Cells(column).Value = "▣")) Then
                            LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitPos
                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    buff = buff + 1
                    column = column + 1

                Else
                    buff = buff + 4
                End If
            Next

            ' LATCH OUTPUTS1-40, 0x87 0x88 0x89 0x8A 0x8B
            For leds As Byte = 0 To 9

                Dim bitPos As Byte = 0
                Dim line As Byte = 0

                ' LED columns below ledCount, starting at element 84 as in the plain matrix.
                If MBVariable.ledCount > leds Then

                    For outputs As Byte = 0 To 31
                        'Set new bit (+) with current line text
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) AndAlso (DataGrid_Matix.Rows(line).Cells(column).Value = "▣") Then
                            LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitPos
                        End If
                        If ((MBVariable.inputCount > outputs) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(outputs) = "1")) Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    ' LATCH LEDS-40, 0x8C 0x8D 0x8E 0x8F 0x90
                    For leds2 As Byte = 32 To 127
                        If (leds2 Mod 32) = 0 Then
                            bitPos = 0
                            buff = buff + 1
                        End If

                        'Set new bit (+) with current line text
                        If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(leds2) = "1") AndAlso (DataGrid_Matix.Rows(line).Cells(column).Value = "▣")) Then
                            LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitPos
                        End If

                        If (MBVariable.IEC104ProtectionRowsEnableDisableTable(leds2) = "1") Then
                            line = line + 1
                        End If
                        bitPos = bitPos + 1
                    Next

                    buff = buff + 1
                    column = column + 1

                Else
                    buff = buff + 4
                End If
            Next


            ' LATCH LEDS-64, 0x91 0x92 0x93 0x94
            For leds As Byte = 0 To 8
                ' These nine columns are read unconditionally, like the final block of
                ' GetMatrixDataFromDataGrid.
                Dim bitCntr As Byte = 0
                Dim line2 As Byte = 0

                For inputs2 As Byte = 0 To 31
                    If ((MBVariable.inputCount > inputs2) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1")) AndAlso (DataGrid_Matix.Rows(line2).Cells(column).Value = "▣") Then
                        LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitCntr
                    End If

                    If ((MBVariable.inputCount > inputs2) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1")) Then
                        line2 = line2 + 1
                    End If
                    bitCntr = bitCntr + 1
                Next


                For inputs2 As Byte = 32 To 127
                    If (inputs2 Mod 32) = 0 Then
                        bitCntr = 0
                        buff = buff + 1
                    End If

                    'Set new bit (+) with current line text
                    If ((MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") AndAlso (DataGrid_Matix.Rows(line2).Cells(column).Value = "▣")) Then
                        LatchMatrix_Buff(buff) = LatchMatrix_Buff(buff) Or 1UI << bitCntr
                    End If

                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable(inputs2) = "1") Then
                        line2 = line2 + 1
                    End If
                    bitCntr = bitCntr + 1
                Next

                ' Moves from this column's fourth element to the next column's first.
                buff = buff + 1
                column = column + 1
            Next

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Empties every cell, so both Get methods then produce all-zero buffers. Fonts set by the
    ''' click handler are left on the cells.
    ''' </summary>
    Private Sub ClearMatrix()
        Try
            For outputs As Integer = 0 To DataGrid_Matix.Columns.Count - 1
                For inputs As Integer = 0 To DataGrid_Matix.Rows.Count - 1
                    DataGrid_Matix.Rows(inputs).Cells(outputs).Value = ""
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Draws 27 blue horizontal lines across the grid, at y = 10, 30 and so on up to 530. The Using
    ''' block disposes both the Graphics and the Pen. Lines drawn through CreateGraphics are not
    ''' part of the control's own painting, so the next repaint of the grid removes them.
    ''' </summary>
    Private Sub DataGridCreateLines()
        Try
            Using g As System.Drawing.Graphics = DataGrid_Matix.CreateGraphics, myPen As New System.Drawing.Pen(System.Drawing.Color.Blue, 1) 'create

            For y As Integer = 10 To 540 Step 20
                g.DrawLine(myPen, 1, y, DataGrid_Matix.Width - 1, y)
            Next
            End Using
        Catch ex As Exception
        End Try
    End Sub


    ' Clear datagrid cell
    Private Sub DataGrid_Matix_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Matix.CellDoubleClick
        ' Clicks only fill empty cells. Clearing by double click is therefore the way to change a
        ' cell between "▪" and "▣". Header double-clicks arrive with an index of -1.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        ' Only the value is cleared and the cell keeps its font. The cell is then empty, so the
        ' next click can place either mark.
        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
    End Sub


    ''' <summary>
    ''' A left click puts "▪" and a right click puts "▣" into an empty cell. The two Ifs are checked
    ''' independently, but one click reports a single button.
    ''' </summary>
    Private Sub DataGrid_Matix_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGrid_Matix.CellMouseClick
        Try
            Dim buff As Integer = 0
            Dim colHeader As String = ""
            Dim rowHeader As String = ""

            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The row index is stored in x_mousedown and the column index in y_mousedown,
                ' before any other check.
                x_mousedown = e.RowIndex
                y_mousedown = e.ColumnIndex

                ' A header click carries an index of -1, which makes this indexing or the next one
                ' throw. The Catch then ends the handler with no cell changed.
                colHeader = DataGrid_Matix.Columns(e.ColumnIndex).HeaderText
                If Not DataGrid_Matix.Rows(e.RowIndex).HeaderCell.Value Is Nothing Then
                    rowHeader = DataGrid_Matix.Rows(e.RowIndex).HeaderCell.Value.ToString()
                End If

                ' Only empty cells take a mark, so a marked cell must be emptied by double click
                ' first.
                If (DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "") Then
                    ' Columns headed O0, I1 or VC take marks only in rows whose header contains
                    ' INPUT. A row with no header leaves rowHeader empty, so such a cell stays
                    ' empty. All other columns accept a mark in any row.
                    If (colHeader = "O0") OrElse (colHeader = "I1") OrElse (colHeader = "VC") Then
                        If (rowHeader.Contains("INPUT")) Then
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                            ' The Get methods read the glyph, not the font. Here "▪" is shown at
                            ' 16 points.
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▪"
                        End If
                    Else
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▪"
                    End If
                End If
            End If

            If e.Button = Windows.Forms.MouseButtons.Right Then
                x_mousedown = e.RowIndex
                y_mousedown = e.ColumnIndex

                colHeader = DataGrid_Matix.Columns(e.ColumnIndex).HeaderText
                If Not DataGrid_Matix.Rows(e.RowIndex).HeaderCell.Value Is Nothing Then
                    rowHeader = DataGrid_Matix.Rows(e.RowIndex).HeaderCell.Value.ToString()
                End If

                ' Same emptiness check and column restriction as for the left button.
                If (DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "") Then
                    If (colHeader = "O0") OrElse (colHeader = "I1") OrElse (colHeader = "VC") Then
                        If (rowHeader.Contains("INPUT")) Then
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)
                            ' The right button writes "▣" at 12 points. This glyph counts in both
                            ' Matrix_Buff and LatchMatrix_Buff.
                            DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▣"
                        End If
                    Else
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)
                        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▣"
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
