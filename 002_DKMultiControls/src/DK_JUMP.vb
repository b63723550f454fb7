''' <summary>
''' Holds the settings of one jump step and shows its output label on the control. The settings are
''' a condition index and name, a NOT flag, a jump address and an output label. Double-clicking the
''' button opens the Frm_Cond_JUMP dialog modally, and all five values are copied back only if the
''' dialog reports a confirmed change. The public properties read and write the same fields without
''' touching the display, so Label1 changes only through the dialog path via UpdateOutput. The jump
''' address has no property and is set only from the dialog.
''' </summary>
Public Class DK_JUMP

    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' ** 클라스 내에서 사용될 변수 선언 및 환경 설정
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    Private _PrmName As String = "DK_JUMP"
    ''' <summary>
    ''' Starts at -1 and keeps that value until a dialog result or the ConditionIdx property sets
    ''' it.
    ''' </summary>
    Private _condIdx As Int32 = -1 'jump condition index
    ''' <summary>
    ''' Holds the condition only as text, in the form shown in the inline example; nothing in this
    ''' class parses it.
    ''' </summary>
    Private _condName As String = "" 'jump condition name: ex) (!DI2 && DI3) || DI5
    ''' <summary>
    ''' Exposed as JumpNOT and copied from the dialog's GetRelNot.
    ''' </summary>
    Private _relativeNot As Boolean = False
    ''' <summary>
    ''' Set only from the dialog's GetJumpAddr; no property reads or writes it.
    ''' </summary>
    Private _jumpAddr As Int32 = 0
    ''' <summary>
    ''' Exposed as JumpLabel; it is also the text that UpdateOutput puts on Label1.
    ''' </summary>
    Private _outputName As String = ""

    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' ** 우측 속성창에서 조절할 수 있는 PROPERTY
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    Public Property MainHeight() As Integer
        Get
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property

    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            ' Only the field changes here; no label on this control shows the parameter name.
            _PrmName = value
        End Set
    End Property

    Public Property ConditionIdx() As Int32
        Get
            Return _condIdx
        End Get
        Set(ByVal value As Int32)
            _condIdx = value
        End Set
    End Property

    Public Property ConditionName() As String
        Get
            Return _condName
        End Get
        Set(ByVal value As String)
            _condName = value
        End Set
    End Property

    Public Property JumpNOT() As Boolean
        Get
            Return _relativeNot
        End Get
        Set(ByVal value As Boolean)
            _relativeNot = value
        End Set
    End Property

    Public Property JumpLabel() As String
        Get
            Return _outputName
        End Get
        Set(ByVal value As String)
            ' Setting this does not refresh Label1, which keeps its old text until the dialog path
            ' calls UpdateOutput.
            _outputName = value
        End Set
    End Property

    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' ** INITIALIZE PART : 클라스 생성시 1회 실행되는 부분, 각 콘트롤에 초기화를 수행한다.
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.

    End Sub

    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' ** USER OPERATION PART : 클라스 수행 간에 실행되는 부분( EVENT PART )
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    ' *****************************************************************************************************************************
    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        ' MouseDown fires on each press, and only a press reported as the second of a double-click
        ' opens the dialog, so single clicks do nothing.
        If e.Clicks = 2 Then
            Dim dgJUMP As New Frm_Cond_JUMP()
            dgJUMP.ShowDialog()

            ' If the dialog closes without a confirmed change, all five fields keep their previous
            ' values.
            If dgJUMP.GetChangeOK Then
                _condIdx = dgJUMP.GetCondIdx
                _condName = dgJUMP.GetCondName
                _relativeNot = dgJUMP.GetRelNot
                _jumpAddr = dgJUMP.GetJumpAddr
                _outputName = dgJUMP.GetOutputName

                ' Only the output name is displayed; the other values are stored but not shown.
                UpdateOutput(_outputName)
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' after its values have been read.
            dgJUMP.Dispose()
        End If
    End Sub

    Private Sub UpdateOutput(ByVal arg1_lblText As String)
        Try
            ' Null, empty or whitespace-only text leaves the current label text unchanged, so a
            ' blank output name from the dialog is stored in _outputName but not shown.
            If Not String.IsNullOrWhiteSpace(arg1_lblText) Then
                Label1.Text = arg1_lblText
            End If
        Catch ex As Exception
            ' A failure is reported in an error box instead of being passed up to the caller.
            MessageBox.Show("DK_JUMP/UpdateOutput()" & vbNewLine & ex.Message, "JUMP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
