''' <summary>
''' WeeklyList turns one day's 24 checked-list items into an integer bitmask, where bit n is set
''' when item n is checked. ParameterDayIndx picks which of the seven day lists, 0 through 6 from
''' Mon to Sun, that ParameterValue works on. Reading ParameterValue packs that list into a mask,
''' and setting it unpacks a mask back into the same list. So set ParameterDayIndx before reading or
''' writing ParameterValue. The All On and All Off buttons and the enable checkbox change the
''' controls directly and never touch the stored fields.
''' </summary>
Public Class WeeklyList
    ''' <summary>
    ''' Only stored and returned; no other shown code reads this name.
    ''' </summary>
    Private _PrmName As String = "Parameter"
    ''' <summary>
    ''' Holds the last mask, but the getter overwrites it from the checkboxes before returning, so a
    ''' stale value is never handed out.
    ''' </summary>
    Private _PrmValue As Integer = 0
    ''' <summary>
    ''' Valid range is 0 to 6. Any other value makes the getter return 0 and makes the setter do
    ''' nothing.
    ''' </summary>
    Private _DayIndx As Byte = 0

    Public Property ParameterName As String
        Get
            Return _PrmName
        End Get
        Set(value As String)
            _PrmName = value
        End Set
    End Property

    Public Property ParameterValue As Integer
        Get
            ' Recomputed on every read so that clicks the user made in the list are included; for
            ' example, items 0 and 3 checked give 1 + 8 = 9.
            _PrmValue = GetChckBoxes()
            Return _PrmValue
        End Get
        Set(value As Integer)
            _PrmValue = value
            ' Writes only to the list chosen by the current _DayIndx.
            SetChckBoxes(_PrmValue)
        End Set
    End Property

    Public Property ParameterDayIndx As Byte
        Get
            Return _DayIndx
        End Get
        Set(value As Byte)
            ' Changing the index refreshes no list; it only retargets later reads and writes of
            ' ParameterValue.
            _DayIndx = value
        End Set
    End Property

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Function GetChckBoxes() As Integer
        Select Case _DayIndx
            Case 0
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Mon)
            Case 1
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Tue)
            Case 2
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Wed)
            Case 3
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Thu)
            Case 4
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Fri)
            Case 5
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Sat)
            Case 6
                Return GetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Sun)
        End Select
        ' Reached only when _DayIndx is 7 or more.
        Return 0
    End Function

    Private Function GetDailyCheckBoxes(ByVal ChckList As CheckedListBox) As Integer
        ' The list must hold at least 24 items, or GetItemChecked throws
        ' ArgumentOutOfRangeException.
        Dim BitList(24) As Boolean
        Dim RetVal As Integer = 0

        With ChckList
            For indx As Byte = 0 To 23
                BitList(indx) = .GetItemChecked(indx)
                If BitList(indx) Then
                    ' Math.Pow returns a Double that is implicitly converted back to Integer. With
                    ' all 24 items checked the sum is 16777215, well inside Integer range.
                    RetVal += Math.Pow(2, indx) * 1
                End If
            Next
        End With

        Return RetVal

    End Function

    Private Sub SetChckBoxes(ByVal Val As Integer)
        ' A BitArray built from one Integer has 32 bits, with bit 0 as the least significant, so
        ' bitList index n matches 2^n from GetDailyCheckBoxes. Bits 24 and up are ignored, so
        ' 16777216 clears every item and -1 checks every item.
        Dim BitsSw As New BitArray(New Integer() {Val})
        Dim bitList(BitsSw.Count) As Boolean

        BitsSw.CopyTo(bitList, 0) 'Test Bit by bit

        Select Case _DayIndx
            Case 0
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Mon, bitList)
            Case 1
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Tue, bitList)
            Case 2
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Wed, bitList)
            Case 3
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Thu, bitList)
            Case 4
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Fri, bitList)
            Case 5
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Sat, bitList)
            Case 6
                SetDailyCheckBoxes(ChckdLBx_Cnfg_WklySch_Sun, bitList)
        End Select

    End Sub

    Private Sub SetDailyCheckBoxes(ByVal ChckList As CheckedListBox, ByVal BitList() As Boolean)

        With ChckList
            ' Every one of the 24 items is written, so any item whose bit is clear is unchecked
            ' rather than left as it was.
            For indx As Byte = 0 To 23
                If BitList(indx) Then
                    .SetItemChecked(indx, True)
                Else
                    .SetItemChecked(indx, False)
                End If
            Next
        End With


    End Sub

    ''' <summary>
    ''' One handler serves all seven buttons and picks the list by matching the button's Name
    ''' string, so renaming a button in the designer leaves its click doing nothing.
    ''' </summary>
    Private Sub Btn_Schdl_AllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click, Btn_Schdl_SatAllOn.Click, Btn_Schdl_FriAllOn.Click, Btn_Schdl_ThuAllOn.Click, Btn_Schdl_WedAllOn.Click, Btn_Schdl_TueAllOn.Click, Btn_Schdl_MonAllOn.Click
        Dim TmpBttn As Button = CType(sender, Button)

        Select Case TmpBttn.Name
            Case "Btn_Schdl_MonAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_TueAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_WedAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_ThuAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_FriAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_SatAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(indx, True)
                Next
            Case "Btn_Schdl_SunAllOn"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(indx, True)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the All On handler with False; it also relies on exact Name strings.
    ''' </summary>
    Private Sub Btn_Schdl_AllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click, Btn_Schdl_SatAllOff.Click, Btn_Schdl_FriAllOff.Click, Btn_Schdl_ThuAllOff.Click, Btn_Schdl_WedAllOff.Click, Btn_Schdl_TueAllOff.Click, Btn_Schdl_MonAllOff.Click
        Dim TmpBttn As Button = CType(sender, Button)

        Select Case TmpBttn.Name
            Case "Btn_Schdl_MonAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_TueAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_WedAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_ThuAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_FriAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_SatAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(indx, False)
                Next
            Case "Btn_Schdl_SunAllOff"
                For indx As Byte = 0 To 23
                    ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(indx, False)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Toggles Enabled on each direct child of this control, skipping the checkbox itself so it
    ''' stays usable for turning the list back on. Controls nested in containers follow their
    ''' container's Enabled state.
    ''' </summary>
    Private Sub ChckBxWeeklyLstEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBxWeeklyLstEn.CheckedChanged
        Dim TmpChckBx As CheckBox = CType(sender, CheckBox)
        If TmpChckBx.Checked Then
            For Each ctl As Control In Me.Controls
                If Not ctl.Name = TmpChckBx.Name Then
                    ctl.Enabled = True
                End If
            Next
        Else
            For Each ctl As Control In Me.Controls
                If Not ctl.Name = TmpChckBx.Name Then
                    ctl.Enabled = False
                End If
            Next
        End If
    End Sub

End Class
