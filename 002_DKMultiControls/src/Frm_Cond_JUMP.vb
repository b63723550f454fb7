''' <summary>
''' Edit dialog of the jump block (DK_JUMP): the condition index and text (e.g. (!DI2 &amp;&amp; DI3) || DI5),
''' whether the condition is inverted, the jump address and the label shown on the block. The
''' values are handed back only when OK is pressed.
''' </summary>
Public Class Frm_Cond_JUMP

    Private _changeOK As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "RESULTS"

    ''' <summary>
    ''' True only when the dialog was closed with OK.
    ''' </summary>
    Public ReadOnly Property GetChangeOK() As Boolean
        Get
            Return _changeOK
        End Get
    End Property

    Public ReadOnly Property GetCondIdx() As Int32
        Get
            Return CInt(nmUpDw_CondIdx.Value)
        End Get
    End Property

    Public ReadOnly Property GetCondName() As String
        Get
            Return txt_CondName.Text
        End Get
    End Property

    Public ReadOnly Property GetRelNot() As Boolean
        Get
            Return chk_RelNot.Checked
        End Get
    End Property

    Public ReadOnly Property GetJumpAddr() As Int32
        Get
            Return CInt(nmUpDw_JumpAddr.Value)
        End Get
    End Property

    Public ReadOnly Property GetOutputName() As String
        Get
            Return txt_Output.Text
        End Get
    End Property

#End Region

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        _changeOK = True
    End Sub

End Class
