''' <summary>
''' Works the same way as the plain labeled drop-down: a caption label plus a list filled from a
''' stored string array. UpdateList or UpdateAll clear and refill the list from that array and
''' rewrite the caption, and the constructor seeds the list with "None". In addition, each selection
''' change in the inner ComboBox is passed on to the host as CmbBxSlctIdxChanged. A form can
''' therefore react to selections without reaching into the inner control.
''' </summary>
Public Class DK_ComboBox_Std
    Private _PrmName As String = "Parameter"
    Private _cmbBoxList() As String

    ''' <summary>
    ''' Raised with the inner ComboBox's own sender and arguments, so handlers receive the ComboBox
    ''' and not this control.
    ''' </summary>
    Public Event CmbBxSlctIdxChanged As EventHandler

    Public Property UpdateList() As String()
        Get
            Return _cmbBoxList
        End Get
        Set(value As String())
            _cmbBoxList = value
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
            ' An index outside -1 to Items.Count - 1 throws ArgumentOutOfRangeException, and a
            ' valid new index raises CmbBxSlctIdxChanged.
            cmBx_Parameters.SelectedIndex = value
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
        _cmbBoxList = range
        lbl_PrmName.Text = _PrmName
    End Sub

    Public Sub UpdateAll()
        cmBx_Parameters.Items.Clear()
        cmBx_Parameters.Items.AddRange(_cmbBoxList)
        lbl_PrmName.Text = _PrmName
    End Sub

    Private Sub UpdateCmbBox(range() As String)
        ' Clearing first stops items from piling up on repeated updates, and it drops the old
        ' selection.
        cmBx_Parameters.Items.Clear()
        cmBx_Parameters.Items.AddRange(range)
        _cmbBoxList = range
        lbl_PrmName.Text = _PrmName
    End Sub

    Private Sub cmBx_Parameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmBx_Parameters.SelectedIndexChanged
        ' Handlers that need the control itself must look at the ComboBox's parent, because the
        ' sender is the inner ComboBox.
        RaiseEvent CmbBxSlctIdxChanged(sender, e)
    End Sub

End Class
