''' <summary>
''' User control that shows up to eight input name labels beside a button and one output name label,
''' and is configured by double-clicking the button. The double-click hands the current input count,
''' names and per-input flags to a Frm_AND dialog. Only if that dialog reports a confirmed change
''' are its results copied back into the fields. UpdateGateInputOutput then redraws, first the input
''' labels and sizes, then the output label. The public properties read and write those same fields
''' but never redraw, so values set through them appear only after the next confirmed dialog.
''' </summary>
Public Class DK_AND

    Private _PrmName As String = "DK_AND"
    ''' <summary>
    ''' Input names keyed by zero-based input index; the layout code reads keys 0 to _inputNo - 1,
    ''' so each of those keys must be present.
    ''' </summary>
    Private _dictInputAND As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Per-input flags that travel to and from the dialog together with the names; the layout code
    ''' here does not read them.
    ''' </summary>
    Private _dictInputANDNot As New Dictionary(Of Integer, Boolean)
    ''' <summary>
    ''' Number of shown inputs; only 0 to 8 match a layout case, and any other value leaves labels
    ''' and sizes as they were.
    ''' </summary>
    Private _inputNo As Integer = 0
    Private _outputName As String = ""
    Private _outputNOT As Boolean = False

    ''' <summary>
    ''' Button height for 0 to 2 inputs, and the base that the taller layouts add to.
    ''' </summary>
    Private _btnHeight As Integer = 45
    Private _And_Label1_Adrss As Integer = 0

#Region "PROPERTIES"

    ''' <summary>
    ''' Passes straight through to the control's Height, so the next redraw overwrites any value set
    ''' here.
    ''' </summary>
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
        Set(ByVal value As String)
            _PrmName = value
        End Set
    End Property

    Public Property InputNo As Integer
        Get
            Return _inputNo
        End Get
        Set(ByVal value As Integer)
            _inputNo = value
        End Set
    End Property

    ''' <summary>
    ''' Getter and setter share the dictionary reference itself, so edits a caller makes to the
    ''' returned dictionary change the stored names directly.
    ''' </summary>
    Public Property InputIdxName As Dictionary(Of Integer, String)
        Get
            Return _dictInputAND
        End Get
        Set(ByVal value As Dictionary(Of Integer, String))
            _dictInputAND = value
        End Set
    End Property

    Public Property InputIdxRev As Dictionary(Of Integer, Boolean)
        Get
            Return _dictInputANDNot
        End Get
        Set(ByVal value As Dictionary(Of Integer, Boolean))
            _dictInputANDNot = value
        End Set
    End Property

    Public Property OutputName As String
        Get
            Return _outputName
        End Get
        Set(ByVal value As String)
            _outputName = value
        End Set
    End Property

    Public Property OutputNOT As Boolean
        Get
            Return _outputNOT
        End Get
        Set(ByVal value As Boolean)
            _outputNOT = value
        End Set
    End Property

    Public Property And_Label1_Adrss As Integer
        Get
            Return _And_Label1_Adrss
        End Get
        Set(ByVal value As Integer)
            _And_Label1_Adrss = value
        End Set
    End Property
#End Region

    Private Sub Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Button1.MouseDown

        ' Only a double-click, reported as Clicks = 2 on the second press, opens the dialog;
        ' single presses do nothing.
        If e.Clicks = 2 Then
            ' The dialog starts from the control's current state, so unchanged entries survive a
            ' confirmed edit.
            Dim NewFrm As New Frm_AND(_inputNo, _dictInputAND, _dictInputANDNot, 8)
            NewFrm.ShowDialog()
            ' A cancelled or unchanged dialog leaves both the fields and the display as they were.
            If NewFrm.GetChangeOK Then
                ' Save the update
                _inputNo = NewFrm.GetInputNo
                _dictInputAND = NewFrm.GetInputIdxName
                _outputName = NewFrm.GetOutputName
                _dictInputANDNot = NewFrm.GetInputIdxNot
                _outputNOT = NewFrm.GetOutputNot

                ' Update also this control
                UpdateGateInputOutput(_inputNo, _dictInputAND, _outputName, Button1, _btnHeight)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' once its results have been read.
            NewFrm.Dispose()
        End If
    End Sub

    Private Sub UpdateGateInputOutput(ByVal arg1_InputNo As Integer, ByVal arg2_InputIdxName As Dictionary(Of Integer, String),
                                      ByVal arg3_OutputName As String, ByVal arg4_btnADD As Button, ByVal arg5_btnHeight As Integer)
        ' Inputs are laid out first because that step positions Label9; the output step then sets
        ' only its text and visibility.
        UpdateInputsVsbName(arg1_InputNo, arg2_InputIdxName, arg4_btnADD, arg5_btnHeight)
        OutputVsbName(arg3_OutputName)
    End Sub

    ''' <summary>
    ''' Each case shows Label1 to LabelN with names 0 to N-1, hides the rest, and sizes the button
    ''' and control to fit. For 3 or more inputs the button grows 20 pixels per extra input and
    ''' Label9 moves down 10 pixels per input. The control is always 20 pixels taller than the
    ''' button, apart from the fixed 65 used for 0 and 1 inputs.
    ''' </summary>
    Private Sub UpdateInputsVsbName(ByVal arg1_inputNo As Integer,
                                          ByVal arg2_inputIdxName As Dictionary(Of Integer, String),
                                          ByVal arg3_btnADD As Button, ByVal arg4_btnHeight As Integer)

        ' A missing name key raises KeyNotFoundException and the error is shown in a message box.
        ' Labels set before the failing lookup keep their new text, while the button and control
        ' keep their old sizes.
        Try
            Select Case arg1_inputNo

                ' With no inputs only the button and output label remain; the height of 65 equals
                ' the 45-pixel button plus 20, as in the other cases.
                Case 0
                    Label1.Visible = False
                    Label2.Visible = False
                    Label3.Visible = False
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False
                    arg3_btnADD.Height = arg4_btnHeight
                    Label9.Top = 30
                    Me.Height = 65
                ' One input uses the same size as zero: button 45, Label9 at 30, control 65.
                Case 1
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
                    Label9.Top = 30
                    Me.Height = 65
                Case 2
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = False
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False
                    arg3_btnADD.Height = arg4_btnHeight
                    Label9.Top = 30
                    ' With 2 inputs the button stays at 45, so the control is 45 + 20 = 65, the
                    ' same as for 0 and 1 inputs.
                    Me.Height = arg3_btnADD.Height + 20
                Case 3
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False
                    ' Example with 3 inputs: button 45 + 2 * 10 = 65, control 85, output label at
                    ' 35.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo - 1) * 10)
                    Label9.Top = 35
                    Me.Height = arg3_btnADD.Height + 20
                Case 4
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = False
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False
                    ' Example with 4 inputs: 45 + 4 * 10 = 85, control 105; the offset added to
                    ' the input count grows by one per case to keep the 20-pixel step.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo - 0) * 10)
                    Label9.Top = 45
                    Me.Height = arg3_btnADD.Height + 20
                Case 5
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    Label6.Visible = False
                    Label7.Visible = False
                    Label8.Visible = False
                    ' Example with 5 inputs: 45 + 6 * 10 = 105, control 125, output label at 55.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 1) * 10)
                    Label9.Top = 55
                    Me.Height = arg3_btnADD.Height + 20
                Case 6
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    Label7.Visible = False
                    Label8.Visible = False
                    ' Example with 6 inputs: 45 + 8 * 10 = 125, control 145.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 2) * 10)
                    Label9.Top = 65
                    Me.Height = arg3_btnADD.Height + 20
                Case 7
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    Label7.Visible = True
                    Label7.Text = arg2_inputIdxName.Item(6)
                    Label8.Visible = False
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 3) * 10)
                    Label9.Top = 75
                    Me.Height = arg3_btnADD.Height + 20
                Case 8
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName.Item(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName.Item(1)
                    Label3.Visible = True
                    Label3.Text = arg2_inputIdxName.Item(2)
                    Label4.Visible = True
                    Label4.Text = arg2_inputIdxName.Item(3)
                    Label5.Visible = True
                    Label5.Text = arg2_inputIdxName.Item(4)
                    Label6.Visible = True
                    Label6.Text = arg2_inputIdxName.Item(5)
                    Label7.Visible = True
                    Label7.Text = arg2_inputIdxName.Item(6)
                    Label8.Visible = True
                    Label8.Text = arg2_inputIdxName.Item(7)
                    ' Example with 8 inputs: 45 + 12 * 10 = 165, control 185, output label at 85,
                    ' the tallest layout.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 4) * 10)
                    Label9.Top = 85
                    Me.Height = arg3_btnADD.Height + 20
            End Select

        Catch ex As Exception
            MessageBox.Show("DK_AND/UpdateInputsVsbName()" & vbCrLf & ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub OutputVsbName(arg1_outputName As String)
        Try

            ' A null, empty or whitespace-only name hides the output label instead of showing
            ' blank text.
            If Not String.IsNullOrWhiteSpace(arg1_outputName) Then
                Label9.Visible = True
                Label9.Text = arg1_outputName
            Else
                Label9.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show("DK_AND/OutputVsbName()" & vbCrLf & ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Shows one message box naming each direct child of the given control that is itself a
    ''' UserControl; nested children are not visited.
    ''' </summary>
    Private Sub UpdateUserCntrl(arg1_UserCntrlForm As UserControl, arg2_inputNo As Integer, arg2_Height As Integer)
        Try
            For Each obj As Control In arg1_UserCntrlForm.Controls
                If TypeOf obj Is UserControl Then
                    MessageBox.Show(obj.Name)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("DK_AND/UpdateUserCntrl()" & vbCrLf & ex.Message, "AND", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub
End Class
