''' <summary>
''' Lets the user compose a 360 by 360 screen from labels in three sizes, and keeps that layout as
''' byte pairs that can be read out or loaded back. The panel is a grid of two 180-pixel columns by
''' twelve 30-pixel rows, 24 slots, which _ItemSizeLimitsPointer fills in order. Each placed label
''' appends a size code and its index in the full string list to _ItemBuffer. ScreenVariables and
''' SetStringsMask decide, through UpdateControl, which strings Cmb_Item offers. Loading a buffer
''' clears the panel, then replays each pair by selecting its string in Cmb_Item and calling the
''' matching Add method, so strings and masks must be set before any layout is loaded.
''' </summary>
Public Class DK_ScreenSelection

    Private _Item1SizeW As Integer = 180
    Private _Item1SizeH As Integer = 30
    Private _Item2SizeW As Integer = 360
    Private _Item2SizeH As Integer = 60
    Private _Item4sizeW As Integer = 360
    Private _Item4SizeH As Integer = 360

    Private _ListItemsArry As IList(Of String) = New List(Of String)
    Private _OutputFunctionsCount As Integer
    Private _ComboBoxItemsArry() As String
    ''' <summary>
    ''' Highest slot index in the 24-slot grid; a small label fits while the slot pointer is at most
    ''' this.
    ''' </summary>
    Private _ScreenSizes As Integer = 23
    Private _ScreenSizeObjLength As Integer
    Private _ItemSizeLimits() As Boolean
    Private _ItemList(,) As Integer
    ''' <summary>
    ''' Room for 24 pairs of (size code, string index); CleanScreen fills it with 255, which the
    ''' loader reads as the end of the layout.
    ''' </summary>
    Private _ItemBuffer(47) As Byte
    Private _tmpItemBuffer() As Byte
    ''' <summary>
    ''' Next free byte in _ItemBuffer; it moves by two for each placed item.
    ''' </summary>
    Private _ItemBufferPointer As Integer
    ''' <summary>
    ''' Next free grid slot: even values are the left column, odd values the right, and slot \ 2 is
    ''' the row.
    ''' </summary>
    Private _ItemSizeLimitsPointer As Integer
    Private _ItemSizeX As Integer
    Private _ItemSizeY As Integer
    Private _ItemPointer As Point
    Private _ScreenSize As Point
    ''' <summary>
    ''' Last color given to a size-2 label; it is not reset when the screen is cleared.
    ''' </summary>
    Private _Size2ItemOldColor As Color
    ''' <summary>
    ''' Six 32-bit masks with one bit per entry of _ComboBoxItemsArry, so entries 0 to 191 can be
    ''' enabled.
    ''' </summary>
    Private _ItemMasks(5) As UInt32

    ''' <summary>
    ''' Get returns _ItemBuffer itself rather than a copy, so a caller that changes it changes the
    ''' stored layout; set copies the bytes and rebuilds the panel from them.
    ''' </summary>
    Public Property ReadParameterValue As Byte()
        Get
            Return _ItemBuffer
        End Get
        Set(ByVal value As Byte())

            ReDim Preserve _tmpItemBuffer(value.Length - 1)
            Array.Copy(value, _tmpItemBuffer, value.Length)

            UpdateUserConfigScreenFromParameters(_tmpItemBuffer)

        End Set
    End Property

    ''' <summary>
    ''' Integer view of the same layout: get copies each byte into a new array, and set narrows each
    ''' value back to a byte, so values must lie from 0 to 255.
    ''' </summary>
    Public Property ReadParameterValue2 As Integer()
        Get
            Dim tmpArray(_ItemBuffer.Length - 1) As Integer
            For idx = 0 To _ItemBuffer.Length - 1
                tmpArray(idx) = _ItemBuffer(idx)
            Next
            Return tmpArray
        End Get
        Set(ByVal value As Integer())
            Dim tmpArray(value.Length - 1) As Byte
            For idx = 0 To value.Length - 1
                tmpArray(idx) = value(idx)
            Next
            CleanScreen()
            UpdateUserConfigScreenFromParameters(tmpArray)
        End Set
    End Property

    ''' <summary>
    ''' Both branches copy the value, so each of the first six elements is taken as given; value
    ''' therefore needs at least six elements.
    ''' </summary>
    Public Property SetStringsMask As UInt32()
        Get
            Return _ItemMasks
        End Get
        Set(ByVal value As UInt32())
            If value IsNot Nothing Then
                For idx = 0 To _ItemMasks.Length - 1
                    If value(idx) <> 0 Then
                        _ItemMasks(idx) = value(idx)
                    Else
                        If value(idx) = 0UL Then
                            _ItemMasks(idx) = value(idx)
                        End If
                    End If
                Next
                UpdateControl()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Null entries become "-", so the string comparisons and combo items built from this array
    ''' never meet Nothing.
    ''' </summary>
    Public Property ScreenVariables As String()
        Get
            Return _ComboBoxItemsArry
        End Get
        Set(ByVal value As String())
            If value IsNot Nothing Then
                ReDim Preserve _ComboBoxItemsArry(value.Length - 1)
                For idx = 0 To value.Length - 1
                    If value(idx) Is Nothing Then
                        _ComboBoxItemsArry(idx) = "-"
                    Else
                        _ComboBoxItemsArry(idx) = value(idx)
                    End If
                Next
                UpdateControl()
            End If
        End Set
    End Property

    ''' <summary>
    ''' A pair whose index byte is 255 stops the loader, so a buffer in this state decodes to an
    ''' empty screen.
    ''' </summary>
    Private Sub FillBufferFirstState()

        For idx = 0 To _ItemBuffer.Length - 1
            _ItemBuffer(idx) = &HFF
        Next

    End Sub

    Private Sub DK_ScreenSelection_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Example: index 37 reads mask element 37 \ 32 = 1 and bit 37 Mod 32 = 5, which is the value
    ''' 32.
    ''' </summary>
    Public Function GetMaskEnableBit(indx As Integer) As Boolean
        Dim ret As Boolean = False
        Dim arryIndx = indx \ 32
        Dim spareIndx = indx Mod 32
        Dim maskValue As UInt32 = 1
        maskValue <<= spareIndx

        If (_ItemMasks(arryIndx) And maskValue) > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the first matching position, so duplicate strings all encode as the first one; a
    ''' string that is not found also yields 0.
    ''' </summary>
    Public Function GetMaskedStringIndex(str As String) As Integer
        Dim ret_idx As Integer = 0
        For str_item = 0 To _ComboBoxItemsArry.Length - 1
            If _ComboBoxItemsArry(str_item) = str Then
                ret_idx = str_item
                Return ret_idx
            End If
        Next

        Return ret_idx

    End Function

    ''' <summary>
    ''' Maps an index in the full string list to that string's position among the enabled strings,
    ''' which is also its position in Cmb_Item, or -1 when it is not enabled. Example: with entries
    ''' A, B, C and only A and C enabled, index 2 yields 1.
    ''' </summary>
    Public Function GetSelectedStringsIndex(indx As Integer) As Integer

        Dim ret_idx As Integer = -1

        Dim cmbIdx = _ComboBoxItemsArry.Length
        Dim grpIdx = _ListItemsArry.Count

        For lItm = 0 To _ListItemsArry.Count - 1
            If _ComboBoxItemsArry(indx) = _ListItemsArry(lItm) Then
                Return lItm
            End If
        Next

        Return ret_idx

    End Function

    ''' <summary>
    ''' Rebuilds the enabled list from the masks, then refills Cmb_Item, which drops any current
    ''' selection; it relies on _ComboBoxItemsArry having been assigned through ScreenVariables.
    ''' </summary>
    Public Sub UpdateControl()

        _ListItemsArry.Clear()
        For idx = 0 To _ComboBoxItemsArry.Length - 1
            If GetMaskEnableBit(idx) Then
                _ListItemsArry.Add(_ComboBoxItemsArry(idx))
            End If
        Next

        Cmb_Item.Items.Clear()
        For idx = 0 To _ListItemsArry.Count - 1
            If _ListItemsArry(idx) IsNot Nothing Then
                Cmb_Item.Items.Add(_ListItemsArry(idx))
            End If
        Next
    End Sub

    Private Sub UpdateUserConfigScreenFromParameters(arry() As Byte)

        Call CleanScreen()
        ' Reads two bytes at a time: a trailing odd byte is ignored, and an index byte of 255 ends
        ' the whole replay.
        For idx = 0 To arry.Length - 2 Step 2
            If arry(idx + 1) <> 255 Then
                ' Size codes 0, 1 and 2 are the ones AddScreenObject writes, and other codes are
                ' skipped. The Add methods read Cmb_Item's selection, so SelectedIndex has to be
                ' set first. Strings that are no longer enabled are skipped, and items that no
                ' longer fit are dropped by the Add methods' own checks.
                Select Case arry(idx)
                    Case 0
                        If GetSelectedStringsIndex(arry(idx + 1)) > -1 Then
                            Cmb_Item.SelectedIndex = GetSelectedStringsIndex(arry(idx + 1))
                            Call Add_ItemSize1()
                        End If
                    Case 1
                        If GetSelectedStringsIndex(arry(idx + 1)) > -1 Then
                            Cmb_Item.SelectedIndex = GetSelectedStringsIndex(arry(idx + 1))
                            Call Add_ItemSize2()
                        End If
                    Case 2
                        If GetSelectedStringsIndex(arry(idx + 1)) > -1 Then
                            Cmb_Item.SelectedIndex = GetSelectedStringsIndex(arry(idx + 1))
                            Call Add_ItemSize4()
                        End If
                End Select

            Else
                Exit For
            End If
        Next
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        ' The order of entries in Cmb_Size matches the size codes stored in the buffer.
        Select Case Cmb_Size.SelectedIndex
            Case 0
                Call Add_ItemSize1()
            Case 1
                Call Add_ItemSize2()
            Case 2
                Call Add_ItemSize4()
        End Select
    End Sub

    ''' <summary>
    ''' Records the placed label: the size code and string index go into the next buffer pair, and
    ''' the slot pointer moves by the number of grid slots the item uses. Both values are narrowed
    ''' to bytes, and an index of 255 would read back as the end marker.
    ''' </summary>
    Private Sub AddScreenObject(cntrl As Control, size As Integer, indx As Integer, increment As Integer)

        Pnl_ScreenLook.Controls.Add(cntrl)

        _ItemBuffer(_ItemBufferPointer) = size
        _ItemBuffer(_ItemBufferPointer + 1) = indx
        _ItemBufferPointer += 2
        _ItemSizeLimitsPointer += increment

    End Sub

    Private Sub Add_ItemSize1()

        ' Slots 0 to 23 accept a small label; past that the request is ignored without notice.
        If _ItemSizeLimitsPointer <= _ScreenSizes Then
            Dim tmpLbl As New Label
            If Cmb_Item.SelectedIndex >= 0 Then

                tmpLbl.Name = "Lbl_" & Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString.Replace(" ", "")
                tmpLbl.Text = Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString
                tmpLbl.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                tmpLbl.TextAlign = ContentAlignment.MiddleCenter
                tmpLbl.Width = _Item1SizeW
                tmpLbl.Height = _Item1SizeH
                tmpLbl.Visible = True

                ' Example: slot 5 gives left 180, row 2 and top 60.
                If _ItemSizeLimitsPointer Mod 2 = 0 Then
                    tmpLbl.Left = 0
                Else
                    tmpLbl.Left = 180
                End If

                Dim row = _ItemSizeLimitsPointer \ 2
                tmpLbl.Top = row * 30

                ' Checkerboard: on even rows the left cell is LightSteelBlue and the right cell
                ' Wheat, reversed on odd rows.
                If row Mod 2 = 0 Then
                    If _ItemSizeLimitsPointer Mod 2 > 0 Then
                        tmpLbl.BackColor = Color.Wheat
                    Else
                        tmpLbl.BackColor = Color.LightSteelBlue
                    End If
                Else
                    If _ItemSizeLimitsPointer Mod 2 > 0 Then
                        tmpLbl.BackColor = Color.LightSteelBlue
                    Else
                        tmpLbl.BackColor = Color.Wheat
                    End If
                End If

                AddScreenObject(tmpLbl, 0, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 1)

            End If
        Else
        End If

    End Sub

    Private Sub Add_ItemSize2()

        ' A size-2 label covers two full rows, four slots, so it needs a start slot of 20 or less;
        ' slot 20 fills rows 10 and 11.
        If _ItemSizeLimitsPointer <= _ScreenSizes - 3 Then

            Dim tmpLbl As New Label
            If Cmb_Item.SelectedIndex >= 0 Then

                tmpLbl.Name = "Lbl_S2_" & Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString.Replace(" ", "")
                tmpLbl.Text = Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString
                tmpLbl.Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
                tmpLbl.TextAlign = ContentAlignment.MiddleCenter
                tmpLbl.Width = _Item2SizeW
                tmpLbl.Height = _Item2SizeH
                tmpLbl.Visible = True

                ' From an even slot the label starts on that row and uses four slots; for example
                ' slot 4 gives top 60, and the next free slot is 8.
                If _ItemSizeLimitsPointer Mod 2 = 0 Then
                    tmpLbl.Left = 0
                    Dim row = _ItemSizeLimitsPointer \ 2
                    tmpLbl.Top = row * 30

                    ' Alternates between LightSalmon and YellowGreen; the first such label gets
                    ' LightSalmon, since the stored color starts empty.
                    If _Size2ItemOldColor = Color.LightSalmon Then
                        tmpLbl.BackColor = Color.YellowGreen
                        _Size2ItemOldColor = Color.YellowGreen
                    Else
                        tmpLbl.BackColor = Color.LightSalmon
                        _Size2ItemOldColor = Color.LightSalmon
                    End If

                    AddScreenObject(tmpLbl, 1, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 4)

                Else

                    ' From an odd slot the rest of the current row is skipped: slot 3 gives row 2
                    ' and top 60, five slots are consumed, and the next free slot is 8.
                    tmpLbl.Left = 0
                    Dim row = (_ItemSizeLimitsPointer + 1) \ 2
                    tmpLbl.Top = row * 30

                    If _Size2ItemOldColor = Color.LightSalmon Then
                        tmpLbl.BackColor = Color.YellowGreen
                        _Size2ItemOldColor = Color.YellowGreen
                    Else
                        tmpLbl.BackColor = Color.LightSalmon
                        _Size2ItemOldColor = Color.LightSalmon
                    End If

                    AddScreenObject(tmpLbl, 1, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), 5)
                End If
            End If
        Else
        End If

    End Sub

    Public Sub Add_ItemSize4()

        ' The full-screen label is placed only on an empty panel, and it consumes all 24 slots, so
        ' nothing else fits after it.
        If _ItemSizeLimitsPointer = 0 Then

            Dim tmpLbl As New Label
            If Cmb_Item.SelectedIndex >= 0 Then

                tmpLbl.Name = "Lbl_S4_" & Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString.Replace(" ", "")
                tmpLbl.Text = Cmb_Item.Items(Cmb_Item.SelectedIndex).ToString
                tmpLbl.Font = New Font("Microsoft Sans Serif", 40, FontStyle.Bold)
                tmpLbl.TextAlign = ContentAlignment.MiddleCenter
                tmpLbl.Width = _Item4sizeW
                tmpLbl.Height = _Item4SizeH
                tmpLbl.Visible = True

                Pnl_ScreenLook.Controls.Add(tmpLbl)
                AddScreenObject(tmpLbl, 2, GetMaskedStringIndex(Cmb_Item.Items(Cmb_Item.SelectedIndex)), _ScreenSizes + 1)
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Same reset as CleanScreen: the panel is emptied, both pointers return to 0 and every buffer
    ''' byte ends as 255.
    ''' </summary>
    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click

        Call DisposeScreenObjects()
        Pnl_ScreenLook.Controls.Clear()
        _ItemSizeLimitsPointer = 0
        _ItemBufferPointer = 0
        Array.Clear(_ItemBuffer, 0, _ItemBuffer.Length - 1)
        Call FillBufferFirstState()
    End Sub

    ''' <summary>
    ''' Runs before a buffer is replayed, so the new layout starts again from slot 0 with an empty
    ''' buffer.
    ''' </summary>
    Private Sub CleanScreen()

        Call DisposeScreenObjects()
        Pnl_ScreenLook.Controls.Clear()
        _ItemSizeLimitsPointer = 0
        _ItemBufferPointer = 0
        Array.Clear(_ItemBuffer, 0, _ItemBuffer.Length - 1)
        Call FillBufferFirstState()
    End Sub

    ''' <summary>
    ''' Walks backward because disposing a child control removes it from the panel's collection,
    ''' which would shift forward indices. A font is disposed only when the label has its own, since
    ''' a control without one reports the panel's font, which the panel still uses.
    ''' </summary>
    Private Sub DisposeScreenObjects()
        For idx = Pnl_ScreenLook.Controls.Count - 1 To 0 Step -1
            Dim oldCtrl = Pnl_ScreenLook.Controls(idx)
            Dim oldFont = oldCtrl.Font
            Dim ownFont = oldFont IsNot Pnl_ScreenLook.Font
            oldCtrl.Dispose()
            If ownFont Then oldFont.Dispose()
        Next
    End Sub
End Class
