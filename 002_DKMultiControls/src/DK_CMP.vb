''' <summary>
''' A user control that lets a double-click on its button edit how many inputs it shows (zero to
''' two) and each input's name through a modal Frm_CMP dialog. When GetChangeOK is True after the
''' dialog closes, the control takes the dialog's count and index-to-name map into _inputNo and
''' _dictInputAND. It then shows or hides Label1 and Label2 and resizes itself. The InputNo and
''' InputIdxName properties expose the same two fields.
''' </summary>
Public Class DK_CMP

#Region "VARIABLES"
    Private _PrmName As String = "DK_CMP"
    ''' <summary>
    ''' Keys 0 and 1 supply the texts of Label1 and Label2.
    ''' </summary>
    Private _dictInputAND As New Dictionary(Of Integer, String)
    Private _inputNo As Integer = 0
    Private _outputName As String = ""
    ''' <summary>
    ''' With two inputs the button gets this height and the control becomes 45 + 20 = 65.
    ''' </summary>
    Private _btnHeight As Integer = 45

#End Region

#Region "GET SET"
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
            _PrmName = value
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the count; labels and height are refreshed only after a confirmed
    ''' double-click edit.
    ''' </summary>
    Public Property InputNo() As Integer
        Get
            Return _inputNo
        End Get
        Set(ByVal value As Integer)
            _inputNo = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the control's own dictionary, so a caller's edits change the stored
    ''' names directly.
    ''' </summary>
    Public Property InputIdxName() As Dictionary(Of Integer, String)
        Get
            Return _dictInputAND
        End Get
        Set(ByVal value As Dictionary(Of Integer, String))
            _dictInputAND = value
        End Set
    End Property

#End Region

#Region "FUNCTIONS|"

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        If e.Clicks = 2 Then
            Dim FrmCMP As New Frm_CMP(_inputNo, _dictInputAND, 2)
            FrmCMP.ShowDialog()
            ' If GetChangeOK is not True, the earlier count and names stay as they were.
            If FrmCMP.GetChangeOK = True Then
                _inputNo = FrmCMP.GetInputNo()
                _dictInputAND = FrmCMP.GetInputIdxName()
                UpdateGateInputOutput(_inputNo, _dictInputAND, _outputName, Button1, _btnHeight)
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is released here.
            FrmCMP.Dispose()
        End If
    End Sub

    Private Sub UpdateGateInputOutput(arg1_InputNo As Integer, arg2_InputIdxName As Dictionary(Of Integer, String), arg3_OutputName As String, _
                                      arg4_btnADD As Button, arg5_btnHeight As Integer)
        'LBL Input Matrix
        UpdateInputsVsbName(arg1_InputNo, arg2_InputIdxName, arg4_btnADD, arg5_btnHeight)
    End Sub

    Private Sub UpdateInputsVsbName(arg1_inputNo As Integer, arg2_inputIdxName As Dictionary(Of Integer, String), arg3_btnADD As Button, arg4_btnHeight As Integer)
        Try
            ' A count outside 0 to 2 matches no case and leaves labels and height unchanged. A
            ' missing key 0 or 1 throws, and the Catch reports it in a message box.
            Select Case arg1_inputNo
                Case 0
                    Label1.Visible = False
                    Label2.Visible = False
                    Me.Height = 65
                Case 1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = False

                    arg3_btnADD.Height = arg4_btnHeight
                    Me.Height = 65
                Case 2
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)

                    arg3_btnADD.Height = arg4_btnHeight
                    Me.Height = CInt(arg3_btnADD.Height + 20)
            End Select
        Catch ex As Exception
            MessageBox.Show("DK_AND/UpdateInputsVsbName()" & vbCrLf & ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

End Class
