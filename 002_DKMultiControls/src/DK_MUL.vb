''' <summary>
''' A user control that draws a gate-style button with up to eight input labels on its side and one
''' output label, and lets the user edit those names by double-clicking the button. The double-click
''' opens Frm_ARITHMETIC as a modal dialog, seeded with the current input count and name dictionary
''' plus the value 8. Only when the dialog reports a confirmed change are its count, names and
''' output name copied back into the fields. The layout is then rebuilt: UpdateGateInputOutput runs
''' UpdateInputsVsbName and then OutputVsbName. Setting the public properties only changes the
''' fields; the labels and sizes are refreshed only by the dialog path.
''' </summary>
Public Class DK_MUL

#Region "GLOBAL DECLARATION"

    ''' <summary>
    ''' Holds "Parameter" until ParameterName is set; it is reached only through that property.
    ''' </summary>
    Private _PrmName As String = "Parameter"

    ''' <summary>
    ''' Keyed by zero-based input index. UpdateInputsVsbName reads keys 0 to InputNo-1, so each of
    ''' those keys must be present or the lookup throws.
    ''' </summary>
    Private _dictInputAND As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Only the values 0 to 8 match a layout case; any other count leaves labels and sizes as they
    ''' were.
    ''' </summary>
    Private _inputNo As Integer = 0
    Private _outputName As String = ""

    ''' <summary>
    ''' Base button height that every layout case builds on; the control's height is derived from
    ''' the resulting button height.
    ''' </summary>
    Private _btnHeight As Integer = 45

#End Region

#Region "PROPERTIES"

    ''' <summary>
    ''' Passes straight through to the control's own Height, which the next layout update
    ''' overwrites.
    ''' </summary>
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

    Public Property InputNo() As Integer
        Get
            Return _inputNo
        End Get
        Set(ByVal value As Integer)
            _inputNo = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the live dictionary object, so changes made by a caller go into this
    ''' control's names without a layout refresh. The setter swaps the reference.
    ''' </summary>
    Public Property InputIdxName() As Dictionary(Of Integer, String)
        Get
            Return _dictInputAND
        End Get
        Set(ByVal value As Dictionary(Of Integer, String))
            _dictInputAND = value
        End Set
    End Property

    Public Property OutputName() As String
        Get
            Return _outputName
        End Get
        Set(ByVal value As String)
            _outputName = value
        End Set
    End Property

#End Region

#Region "CONSTRUCTOR"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "EVENTS"

    Private Sub Button1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        ' MouseDown fires on every press, and only the second press of a double-click reports
        ' Clicks = 2, so single clicks do nothing.
        If e.Clicks = 2 Then
            Dim frmEditAND As New Frm_ARITHMETIC(_inputNo, _dictInputAND, 8)
            frmEditAND.ShowDialog()

            ' If the dialog is closed without a confirmed change, all three fields and the layout
            ' stay exactly as they were.
            If frmEditAND.GetChangeOK = True Then
                _inputNo = frmEditAND.GetInputNo
                ' The field now refers to whatever dictionary the dialog returns, replacing the
                ' old reference.
                _dictInputAND = frmEditAND.GetInputIdxName
                _outputName = frmEditAND.GetOutputName

                ' Only the current field values are passed in, so the layout always reflects what
                ' was just stored.
                UpdateGateInputOutput(_inputNo, _dictInputAND, _outputName, Button1, _btnHeight)
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' whether or not the edit was accepted.
            frmEditAND.Dispose()
        End If
    End Sub

#End Region

#Region "METHODS"

    Private Sub UpdateGateInputOutput(ByVal arg1_InputNo As Integer, ByVal arg2_InputIdxName As Dictionary(Of Integer, String), _
                                  ByVal arg3_OutputName As String, ByVal arg4_btnADD As Button, ByVal arg5_btnHeight As Integer)

        ' Inputs are laid out first because that step positions Label9; OutputVsbName then sets
        ' only its visibility and text.
        UpdateInputsVsbName(arg1_InputNo, arg2_InputIdxName, arg4_btnADD, arg5_btnHeight)
        OutputVsbName(arg3_OutputName)
    End Sub

    Private Sub UpdateInputsVsbName(ByVal arg1_inputNo As Integer, ByVal arg2_inputIdxName As Dictionary(Of Integer, String), _
                           ByVal arg3_btnADD As Button, ByVal arg4_btnHeight As Integer)
        Try
            ' Each case shows and names the first N input labels, hides the rest, then sets the
            ' button height, the output label's Top and the control height, in that order.
            Select Case arg1_inputNo
                Case 0
                    Label1.Visible = False
                    Label2.Visible = False
                    Label3.Visible = False
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    ' For zero or one input, the button keeps its base height (45 by default) and
                    ' the control is fixed at 65.
                    arg3_btnADD.Height = arg4_btnHeight
                    'Output
                    Label9.Top = 30
                    Me.Height = 65
                Case 1
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = False
                    Label3.Visible = False
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    arg3_btnADD.Height = arg4_btnHeight
                    'Output
                    Label9.Top = 30
                    Me.Height = 65

                Case 2
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = False
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    arg3_btnADD.Height = arg4_btnHeight
                    'Output
                    Label9.Top = 30
                    ' With two inputs the result matches the smaller cases, since 45 + 20 gives
                    ' 65, only computed from the button instead of fixed.
                    Me.Height = arg3_btnADD.Height + 20

                Case 3
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    ' From three inputs onward, each extra input adds 20 to the button and 10 to
                    ' Label9.Top. Example with three inputs: 45 + (3 - 1) * 10 = 65 for the button
                    ' and 85 for the control.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo - 1) * 10
                    'Output
                    Label9.Top = 35
                    Me.Height = arg3_btnADD.Height + 20

                Case 4
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    'INP4
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    ' Four inputs give 45 + 4 * 10 = 85 for the button and 105 for the control,
                    ' keeping the 20-pixel step over case 3.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo) * 10
                    Label9.Top = 45
                    Me.Height = arg3_btnADD.Height + 20

                Case 5
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    'INP4
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    'INP5
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False

                    ' Five inputs give 45 + 6 * 10 = 105 for the button and 125 for the control.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo + 1) * 10
                    Label9.Top = 55
                    Me.Height = arg3_btnADD.Height + 20

                Case 6
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    'INP4
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    'INP5
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    'INP6
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    Label7.Visible = False
                    Label8.Visible = False

                    ' Six inputs give 45 + 8 * 10 = 125 for the button and 145 for the control.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo + 2) * 10
                    Label9.Top = 65
                    Me.Height = arg3_btnADD.Height + 20

                Case 7
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    'INP4
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    'INP5
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    'INP6
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    'INP7
                    Label7.Visible = True
                    Label7.Text = arg2_inputIdxName.Item(6)
                    Label8.Visible = False

                    ' Seven inputs give 45 + 10 * 10 = 145 for the button and 165 for the control.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo + 3) * 10
                    Label9.Top = 75
                    Me.Height = arg3_btnADD.Height + 20

                Case 8
                    'INP1
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    'INP2
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    'INP3
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    'INP4
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    'INP5
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    'INP6
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    'INP7
                    Label7.Visible = True
                    Label7.Text = arg2_inputIdxName.Item(6)
                    'INP8
                    Label8.Visible = True
                    Label8.Text = arg2_inputIdxName.Item(7)

                    ' Eight inputs use every label, so none is hidden here. The button becomes 45
                    ' + 12 * 10 = 165 and the control 185.
                    arg3_btnADD.Height = arg4_btnHeight + (arg1_inputNo + 4) * 10
                    Label9.Top = 85
                    Me.Height = arg3_btnADD.Height + 20
            End Select
        Catch ex As Exception
            ' Any failure, such as a missing dictionary key, is shown in an error box and not
            ' rethrown. Labels changed before the failing lookup stay changed, while that case's
            ' button height, Label9.Top and control height are not applied.
            MessageBox.Show("DK_AND/UpdateInputsVsbName()" + vbCrLf + ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OutputVsbName(ByVal arg1_outputName As String)
        Try
            ' A null, empty or whitespace-only name hides the output label; its previous text
            ' remains but is not shown.
            If Not String.IsNullOrWhiteSpace(arg1_outputName) Then
                Label9.Visible = True
                Label9.Text = arg1_outputName
            Else
                Label9.Visible = False
            End If

        Catch ex As Exception
            ' Errors are reported in a message box and swallowed, so the caller always continues.
            MessageBox.Show("DK_AND/OutputVsbName()" + vbCrLf + ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
