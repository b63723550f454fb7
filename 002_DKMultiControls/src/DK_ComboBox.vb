''' <summary>
''' Shows a caption label next to a drop-down list whose items come from a stored string array.
''' Setting UpdateList replaces that array, and UpdateList or UpdateAll then clears the list,
''' refills it from the array and rewrites the caption from the stored name. The constructor seeds
''' the list with a single "None" item. ReadValue reads or sets the selected position, and
''' GetComboBoxSelectedText returns the text currently shown.
''' </summary>
Public Class DK_ComboBox
    Private _PrmName As String = "Parameter"
    Private _cmbBoxList() As String

    Public Property UpdateList() As String()
        Get
            Return _cmbBoxList
        End Get
        Set(value As String())
            _cmbBoxList = value
            ' Clearing the items also resets the selection, so ReadValue returns -1 until
            ' something is chosen again.
            UpdateCmbBox(_cmbBoxList)
        End Set
    End Property

    Public Property MainHeight As Integer
        Get
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property

    Public Property ParameterName As String
        Get
            Return _PrmName
        End Get
        Set(value As String)
            _PrmName = value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    Public Property ReadValue As Integer
        Get
            Return cmBx_Parameters.SelectedIndex
        End Get
        Set(value As Integer)
            ' Values outside -1 to Items.Count - 1 make the ComboBox throw
            ' ArgumentOutOfRangeException.
            cmBx_Parameters.SelectedIndex = value
        End Set
    End Property

    Public Property GetComboBoxSelectedText As String
        Get
            Return cmBx_Parameters.Text
        End Get
        Set(value As String)

        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LoadFunction(New String() {"None"})

    End Sub

    Private Sub LoadFunction(range() As String)
        cmBx_Parameters.Items.Clear()
        cmBx_Parameters.Items.AddRange(range)
        ' Kept so that UpdateAll can rebuild the same items later.
        _cmbBoxList = range
        lbl_PrmName.Text = _PrmName
    End Sub

    Public Sub UpdateAll()
        cmBx_Parameters.Items.Clear()
        ' If UpdateList was given Nothing, AddRange throws ArgumentNullException here.
        cmBx_Parameters.Items.AddRange(_cmbBoxList)
        lbl_PrmName.Text = _PrmName
    End Sub


    Private Sub UpdateCmbBox(range() As String)
        cmBx_Parameters.Items.Clear()
        cmBx_Parameters.Items.AddRange(range)
        _cmbBoxList = range
        lbl_PrmName.Text = _PrmName
    End Sub

End Class
