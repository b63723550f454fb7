''' <summary>
''' A labeled input field in which a label shows a parameter name and the text box Msk_txtAddr holds
''' a masked value. Most properties pass their values straight to the child controls, while backing
''' fields keep the mask, name and full alignment. Those fields are reapplied by LoadFunction, once
''' in the constructor after InitializeComponent and again on each UpdateControl call. StringLength
''' builds the mask through ChangeMask. SetAlignment converts between ContentAlignment and the text
''' box's horizontal alignment.
''' </summary>
Public Class DK_MaskedBoxControl
#Region " GLOBAL DECLARATION "

    Private _PrmName As String = "Parameter"
    ''' <summary>
    ''' The default of five "C" characters matches _Length = 5 and is the same pattern StringLength
    ''' builds. ChangeMask does not update _Length, so the two can differ after a direct mask
    ''' change.
    ''' </summary>
    Private _Mask As String = "CCCCC"
    Private _Length As Integer = 5

    Private _isExtended As Boolean
    ''' <summary>
    ''' Kept because the text box stores only a horizontal alignment, so the vertical part of the
    ''' value (for example TopRight) would otherwise be lost.
    ''' </summary>
    Private _Alignment As System.Drawing.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft

#End Region

#Region " PROPERTIES "

    Public Property MainHeight() As Integer
        Get
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property

    Public Property ChangeMask() As String
        Get
            Return _Mask
        End Get
        Set(ByVal value As String)
            ' The field is stored so that LoadFunction can push the mask to the text box again
            ' later.
            _Mask = value
            '-----------------------------------------------------
            Msk_txtAddr.Mask = _Mask
            '-----------------------------------------------------
        End Set
    End Property

    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            '-----------------------------------------------------
            lbl_PrmName.Text = _PrmName
            '-----------------------------------------------------
        End Set
    End Property

    Public Property StringLength() As Integer
        Get
            Return _Length
        End Get
        Set(ByVal value As Integer)
            _Length = value
            '-----------------------------------------------------
            Dim theLength As String = ""
            Dim counter As Integer
            '-----------------------------------------------------
            For counter = 0 To value - 1 Step 1
                theLength &= "C"
            Next
            '-----------------------------------------------------
            ChangeMask = theLength
            '-----------------------------------------------------
        End Set
    End Property

    Public Property ReadValue() As String
        Get
            Return Msk_txtAddr.Text
        End Get
        Set(ByVal value As String)
            Msk_txtAddr.Text = value
        End Set
    End Property

    Public Property SetWidth() As Integer
        Get
            Return Me.Width
        End Get
        Set(ByVal value As Integer)
            Me.Width = value
            '--------------------------------------------------------------------------------
            If value > 175 Then Msk_txtAddr.Width = value - 175
            '--------------------------------------------------------------------------------
        End Set
    End Property

    Public Property SetAlignment() As System.Drawing.ContentAlignment
        Get
            ' The stored value is returned only while it still agrees with the text box. For
            ' example, TopRight is returned while the text box is Right. If the text box alignment
            ' has changed elsewhere, the Select returns the Middle variant of that alignment.
            If ToHorizontal(_Alignment) = Msk_txtAddr.TextAlign Then Return _Alignment
            Select Case Msk_txtAddr.TextAlign
                Case System.Windows.Forms.HorizontalAlignment.Center
                    Return System.Drawing.ContentAlignment.MiddleCenter
                Case System.Windows.Forms.HorizontalAlignment.Right
                    Return System.Drawing.ContentAlignment.MiddleRight
                Case Else
                    Return System.Drawing.ContentAlignment.MiddleLeft
            End Select
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            _Alignment = value
            Msk_txtAddr.TextAlign = ToHorizontal(value)
        End Set
    End Property

    Public Property IsExtended() As Boolean
        Get
            Return _isExtended
        End Get
        Set(ByVal value As Boolean)
            _isExtended = value
            '--------------------------------------------------------------------------------
        End Set
    End Property

    Public Property TextReadOnly() As Boolean
        Get
            Return Msk_txtAddr.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            Msk_txtAddr.ReadOnly = value
        End Set
    End Property

#End Region

#Region " CONSTRUCTOR "

    Public Sub New()
        InitializeComponent()
        '-----------------------
        LoadFunction()
        '-----------------------
    End Sub

#End Region

#Region "FUNCTIONS"

    Private Sub LoadFunction()
        ' Runs after InitializeComponent so the child controls exist before the stored mask and
        ' name are applied.
        Msk_txtAddr.Mask = _Mask
        lbl_PrmName.Text = _PrmName
    End Sub

    ''' <summary>
    ''' Maps by column: each Center or Right variant goes to Center or Right, and every other value,
    ''' including the Left column, goes to Left.
    ''' </summary>
    Private Shared Function ToHorizontal(ByVal value As System.Drawing.ContentAlignment) As System.Windows.Forms.HorizontalAlignment
        Select Case value
            Case System.Drawing.ContentAlignment.TopCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.BottomCenter
                Return System.Windows.Forms.HorizontalAlignment.Center
            Case System.Drawing.ContentAlignment.TopRight, System.Drawing.ContentAlignment.MiddleRight, System.Drawing.ContentAlignment.BottomRight
                Return System.Windows.Forms.HorizontalAlignment.Right
            Case Else
                Return System.Windows.Forms.HorizontalAlignment.Left
        End Select
    End Function

#End Region

#Region "PUBLIC SUB"

    ''' <summary>
    ''' Re-applies the stored mask and name to the child controls.
    ''' </summary>
    Public Sub UpdateControl()
        ' Only the mask and name are reapplied; width, alignment and read-only state are left
        ' unchanged.
        LoadFunction()
    End Sub

#End Region

End Class
