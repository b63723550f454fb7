''' <summary>
''' Lets the user lay out a two-column screen preview by placing labels named after selectable
''' strings, and encodes that layout as a list of bytes. A list of strings and six 32-bit masks
''' decide which strings the item combo box offers, and UpdateControl rebuilds the combo whenever
''' either changes. Adding an item places a label on the panel grid and appends a pair (size code,
''' string index) to a 48-byte buffer, which ReadParameterValue exposes. Writing the buffer back
''' clears the panel and replays each pair through the same add routines. Clear resets the grid
''' cursor and refills the buffer with 255 end markers.
''' </summary>
Public Class DK_ScreenSelection_124

#Region "private vriables"

    ''' <summary>
    ''' A small item fills one grid cell of 180 by 45 pixels, while a large item spans both columns
    ''' and two rows.
    ''' </summary>
    Private _Item1SizeW As Integer = 180
    Private _Item1SizeH As Integer = 45
    Private _Item2SizeW As Integer = 360
    Private _Item2SizeH As Integer = 90

    ''' <summary>
    ''' Holds the strings whose mask bit is set, in combo box order, so a position here is also a
    ''' combo index.
    ''' </summary>
    Private _ListItemsArry As IList(Of String) = New List(Of String)
    Private _OutputFunctionsCount As Integer
    ''' <summary>
    ''' This is the full string list. Positions here are the indexes stored in the buffer and tested
    ''' against the mask bits.
    ''' </summary>
    Private _ComboBoxItemsArry() As String
    ''' <summary>
    ''' This is the last cell number, counting from zero, at which a small item may still start. The
    ''' grid has two columns and eight rows, so sixteen cells.
    ''' </summary>
    Private _ScreenSizes As Integer = 15
    Private _ScreenSizeObjLength As Integer

    Private _ItemSizeLimits(15) As Boolean
    Private _ItemList(,) As Integer

    ''' <summary>
    ''' Holds pairs of (size code, string index), with 0 for small and 1 for large. The value 255
    ''' marks unused space and ends the list when it is read back.
    ''' </summary>
    Private _ItemBuffer(47) As Byte
    Private _tmpItemBuffer() As Byte
    Private _ItemBufferPointer As Integer
    ''' <summary>
    ''' Counts the grid cells used so far, numbered left to right and row by row. Even values are in
    ''' the left column.
    ''' </summary>
    Private _ItemSizeLimitsPointer As Integer
    Private _ItemSizeX As Integer
    Private _ItemSizeY As Integer

    Private _ItemPointer As Point
    Private _ScreenSize As Point
    ''' <summary>
    ''' Remembers the last colour given to a large item, so that consecutive large items alternate.
    ''' It starts empty and Clear does not reset it, so the first large item is LightSalmon.
    ''' </summary>
    Private _Size2ItemOldColor As Color
    ''' <summary>
    ''' The six words give one enable bit for each of up to 192 strings.
    ''' </summary>
    Private _ItemMasks(5) As UInt32
#End Region

    Public Property ReadParameterValue() As [Byte]()
        Get
            Return _ItemBuffer
        End Get
        Set(ByVal value As [Byte]())
            ' The input is copied first because loading runs the Clear handler, which overwrites
            ' _ItemBuffer. If a caller passed back the array from the getter, it would be wiped
            ' before it is read.
            Array.Resize(_tmpItemBuffer, value.Length)
            Array.Copy(value, _tmpItemBuffer, value.Length)
            UpdateUserConfigScreenFromParameters(_tmpItemBuffer)
        End Set
    End Property

    Public Property ReadParameterValue2() As Integer()
        Get
            Dim ddd(_ItemBuffer.Length - 1) As Integer
            For i = 0 To _ItemBuffer.Length - 1
                ddd(i) = _ItemBuffer(i)
            Next
            Return ddd
        End Get
        Set(ByVal value As Integer())
            ' Each value is narrowed to a Byte, so anything outside 0 to 255 raises an overflow
            ' error. A new array is built here, so the Clear run during loading cannot overwrite
            ' the input.
            Dim ddd(value.Length - 1) As Byte
            For i = 0 To value.Length - 1
                ddd(i) = value(i)
            Next
            UpdateUserConfigScreenFromParameters(ddd)
        End Set
    End Property

    Public Property SetStringsMask() As UInt32()
        Get
            Return _ItemMasks
        End Get
        Set(ByVal value As UInt32())
            If value IsNot Nothing Then
                ' Only the first six entries are read, so the input must hold at least six words.
                For i = 0 To _ItemMasks.Length - 1
                    If value(i) <> 0 Then
                        _ItemMasks(i) = value(i)
                    ElseIf value(i) = 0 Then
                        _ItemMasks(i) = value(i)
                    End If
                Next
                UpdateControl()
            End If
        End Set
    End Property

    Public Property ScreenVariables() As String()
        Get
            Return _ComboBoxItemsArry
        End Get
        Set(ByVal value As String())
            If value IsNot Nothing Then
                ' Nothing entries become "-" so that every string can be compared and shown in the
                ' combo box.
                Array.Resize(_ComboBoxItemsArry, value.Length)
                For i = 0 To value.Length - 1
                    If value(i) Is Nothing Then
                        _ComboBoxItemsArry(i) = "-"
                    Else
                        _ComboBoxItemsArry(i) = value(i)
                    End If
                Next
                UpdateControl()
            End If
        End Set
    End Property

    Private Sub FillBufferFirstState()
        For i = 0 To _ItemBuffer.Length - 1
            _ItemBuffer(i) = 255
        Next
    End Sub

    Private Sub DK_ScreenSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Public Function GetMaskEnableBit(ByVal indx As Integer) As Boolean
        Dim f As Boolean = False
        ' For example, string 37 uses word 37 \ 32 = 1 and bit 37 mod 32 = 5, which is mask value
        ' 32.
        Dim ArryIndx As Integer = indx \ 32
        Dim BitIndx As Integer = indx Mod 32
        Dim Mask As UInt32 = 1
        Mask <<= BitIndx

        If (_ItemMasks(ArryIndx) And Mask) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the first full-list position holding the text, so duplicate strings all map to the
    ''' earliest one. Text that is not found gives 0.
    ''' </summary>
    Public Function GetMaskedStringIndex(ByVal str As String) As Integer
        Dim rnt As Integer = 0
        For i = 0 To _ComboBoxItemsArry.Length - 1
            If _ComboBoxItemsArry(i) = str Then
                rnt = i
                Return i
            End If
        Next
        Return rnt
    End Function

    ''' <summary>
    ''' Maps a full-list position to its combo position by comparing text. It returns -1 when that
    ''' string is masked out and so cannot be selected.
    ''' </summary>
    Public Function GetSelectedStringsIndex(ByVal indx As Integer) As Integer
        Dim rnt As Integer = -1
        Dim WArrySize As Integer = _ComboBoxItemsArry.Length
        Dim WLArrySize As Integer = _ListItemsArry.Count
        For i = 0 To _ListItemsArry.Count - 1
            If _ComboBoxItemsArry(indx) = _ListItemsArry(i) Then
                Return i
            End If
        Next
        Return rnt
    End Function

    Public Sub UpdateControl()
        ' Rebuilds the filtered list and the combo box from the current strings and masks, and any
        ' combo selection is lost.
        _ListItemsArry.Clear()
        For i = 0 To _ComboBoxItemsArry.Length - 1
            If GetMaskEnableBit(i) Then
                _ListItemsArry.Add(_ComboBoxItemsArry(i))
            End If
        Next
        Cmb_Item.Items.Clear()
        For i = 0 To _ListItemsArry.Count - 1
            If _ListItemsArry(i) IsNot Nothing Then
                Cmb_Item.Items.Add(_ListItemsArry(i))
            End If
        Next
    End Sub

    Private Sub UpdateUserConfigScreenFromParameters(ByVal arry() As Byte)
        ' Clears the panel, cursor and buffer first, so the replay below writes a fresh buffer and
        ' lays items out from the top-left cell.
        Btn_Clear_Click(Btn_Clear, System.EventArgs.Empty)
        ' The loop reads pairs: i steps by one here and once more at the end of the body, so i is
        ' always a size code and i + 1 its string index.
        For i = 0 To arry.Length - 2
            ' A string index of 255 ends the list. A masked-out string, or a size code other than
            ' 0 or 1, skips the pair.
            If arry(i + 1) <> 255 Then
                Select Case arry(i)
                    Case 0
                        If GetSelectedStringsIndex(arry(i + 1)) > -1 Then
                            ' The add routines take their text from the combo selection, so the
                            ' selection is set before each call.
                            Cmb_Item.SelectedIndex = GetSelectedStringsIndex(arry(i + 1))
                            Add_ItemSize1()
                        End If
                    Case 1
                        If GetSelectedStringsIndex(arry(i + 1)) > -1 Then
                            Cmb_Item.SelectedIndex = GetSelectedStringsIndex(arry(i + 1))
                            Add_ItemSize2()
                        End If
                End Select
            Else
                Exit For
            End If
            i += 1
        Next
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Size index 0 adds a small item and 1 a large one. With no selection, nothing is added.
        Select Case Cmb_Size.SelectedIndex
            Case 0
                Add_ItemSize1()
            Case 1
                Add_ItemSize2()
        End Select
    End Sub

    Private Sub AddScreenObject(ByVal cntrl As Control, ByVal size As Integer, ByVal indx As Integer, ByVal increment As Integer)
        Pnl_ScreenLook.Controls.Add(cntrl)
        ' The size code and index are stored as bytes, so the string index must be 0 to 254 to be
        ' read back rather than taken as the end marker.
        _ItemBuffer(_ItemBufferPointer) = size
        _ItemBuffer(_ItemBufferPointer + 1) = indx
        _ItemBufferPointer += 2
        ' The increment is the number of grid cells the item uses up.
        _ItemSizeLimitsPointer += increment
    End Sub

    Private Sub Add_ItemSize1()
        ' Allows starts at cells 0 to 15, so once the grid is full a click has no effect.
        If _ItemSizeLimitsPointer <= _ScreenSizes Then
            Dim lbl As New Label
            Dim itemTop As Integer
            If Cmb_Item.SelectedIndex >= 0 Then
                lbl.Name = "Lbl_" & Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString.Replace(" ", "")
                lbl.Text = Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString
                lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Bold)
                lbl.TextAlign = ContentAlignment.MiddleCenter
                lbl.Width = _Item1SizeW
                lbl.Height = _Item1SizeH
                lbl.Visible = True

                ' For example, cursor 5 gives the right column (left 180) and row 5 \ 2 = 2, so
                ' top is 90.
                If (_ItemSizeLimitsPointer Mod 2) = 0 Then
                    lbl.Left = 0
                Else
                    lbl.Left = 180
                End If
                itemTop = (_ItemSizeLimitsPointer \ 2)
                lbl.Top = itemTop * 45

                ' Alternating colours by row and column gives a checkerboard, so neighbouring
                ' small items can be told apart.
                If (itemTop Mod 2) = 0 Then
                    If (_ItemSizeLimitsPointer Mod 2) > 0 Then
                        lbl.BackColor = Color.Wheat
                    Else
                        lbl.BackColor = Color.LightSteelBlue
                    End If
                Else
                    If (_ItemSizeLimitsPointer Mod 2) > 0 Then
                        lbl.BackColor = Color.LightSteelBlue
                    Else
                        lbl.BackColor = Color.Wheat
                    End If
                End If

                ' The combo text is turned back into its full-list position for storage.
                AddScreenObject(lbl, 0, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 1)
            End If

        End If
    End Sub

    Private Sub Add_ItemSize2()
        ' A large item needs two full rows, so it may start no later than cell 12, the left cell
        ' of the seventh row.
        If _ItemSizeLimitsPointer <= _ScreenSizes - 3 Then
            Dim lbl As New Label
            Dim itemTop As Integer
            If Cmb_Item.SelectedIndex >= 0 Then
                lbl.Name = "Lbl_S2_" & Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString.Replace(" ", "")
                lbl.Text = Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString
                lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 20, System.Drawing.FontStyle.Bold)
                lbl.TextAlign = ContentAlignment.MiddleCenter
                lbl.Width = _Item2SizeW
                lbl.Height = _Item2SizeH
                lbl.Visible = True

                ' Starting from the left column, the item takes cells n to n + 3.
                If (_ItemSizeLimitsPointer Mod 2) = 0 Then
                    lbl.Left = 0
                    itemTop = (_ItemSizeLimitsPointer \ 2)
                    lbl.Top = itemTop * 45
                    If _Size2ItemOldColor = Color.LightSalmon Then
                        lbl.BackColor = Color.YellowGreen
                        _Size2ItemOldColor = Color.YellowGreen
                    Else
                        lbl.BackColor = Color.LightSalmon
                        _Size2ItemOldColor = Color.LightSalmon
                    End If
                    AddScreenObject(lbl, 1, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 4)
                Else
                    ' Starting from the right column, the item moves down to the next row and the
                    ' skipped right cell is counted too. For example, cursor 3 gives row (3 + 1) \
                    ' 2 = 2, top 90, and the cursor advances by 5 to 8.
                    lbl.Left = 0
                    itemTop = (_ItemSizeLimitsPointer + 1) \ 2
                    lbl.Top = itemTop * 45
                    If _Size2ItemOldColor = Color.LightSalmon Then
                        lbl.BackColor = Color.YellowGreen
                        _Size2ItemOldColor = Color.YellowGreen
                    Else
                        lbl.BackColor = Color.LightSalmon
                        _Size2ItemOldColor = Color.LightSalmon
                    End If
                    AddScreenObject(lbl, 1, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 5)
                End If
            End If
        End If
    End Sub

    Private Sub Btn_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        ' Runs backwards because disposing a child control removes it from the panel's collection,
        ' which would shift later indexes. Each label was given its own font, which is disposed
        ' along with it.
        For idx = Pnl_ScreenLook.Controls.Count - 1 To 0 Step -1
            Dim oldFont = Pnl_ScreenLook.Controls(idx).Font
            Pnl_ScreenLook.Controls(idx).Dispose()
            oldFont.Dispose()
        Next
        Pnl_ScreenLook.Controls.Clear()
        _ItemSizeLimitsPointer = 0
        _ItemBufferPointer = 0
        Array.Clear(_ItemBuffer, 0, _ItemBuffer.Length - 1)
        FillBufferFirstState()
    End Sub
End Class
