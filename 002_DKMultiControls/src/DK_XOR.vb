''' <summary>
''' Stores the settings of a logic-gate block: how many inputs it has, their names, a per-input
''' inversion flag, and the output name and its inversion flag. Double-clicking Button1 opens a
''' Frm_AND dialog filled with the current settings. If the dialog reports a confirmed change, every
''' setting is replaced from its getters and UpdateGateInputOutput redraws the labels. That redraw
''' shows at most the first two input names, resizes Button1 and the control by input count, and
''' shows or hides the output label.
''' </summary>
Public Class DK_XOR


    ' ============================== PROPERTY
    ' panel total height
    Public Property MainHeight() As Integer
        Get
            ' Reads and writes the control's own Height, so after a redraw it returns the height
            ' UpdateInputsVsbName chose.
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property
    ' Parameter name
    Private _PrmName As String = "Parameter"
    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
        End Set
    End Property

#Region "================ AND INPUT OUTPUT ================"

    ' Input
    Private _dictInputAND As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Keyed by input index like _dictInputAND; the layout methods read the count and names but
    ''' never these flags.
    ''' </summary>
    Private _dictInputANDNot As New Dictionary(Of Integer, Boolean)
    Private _inputNo As Integer = 0
    Public Property InputNo() As Integer
        Get
            Return _inputNo
        End Get
        Set(ByVal value As Integer)
            _inputNo = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning through these properties only swaps the stored reference; labels refresh only on
    ''' the double-click path, which calls UpdateGateInputOutput.
    ''' </summary>
    Public Property InputIdxName() As Dictionary(Of Integer, String)
        Get
            Return _dictInputAND
        End Get
        Set(ByVal value As Dictionary(Of Integer, String))
            _dictInputAND = value
        End Set
    End Property
    Public Property InputIdxRev() As Dictionary(Of Integer, Boolean)
        Get
            Return _dictInputANDNot
        End Get
        Set(ByVal value As Dictionary(Of Integer, Boolean))
            _dictInputANDNot = value
        End Set
    End Property
    ' Output
    Private _outputName As String = ""
    Private _outputNOT As Boolean = False
    Public Property OutputName() As String
        Get
            Return _outputName
        End Get
        Set(ByVal value As String)
            _outputName = value
        End Set
    End Property
    Public Property OutputNOT() As Boolean
        Get
            Return _outputNOT
        End Get
        Set(ByVal value As Boolean)
            _outputNOT = value
        End Set
    End Property
    ' INPUT Height
    Private _btnHeight As Integer = 45

#End Region


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

   
#Region "================ AND INPUT OUTPUT ================"


    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        ' Only the second click of a double-click opens the dialog; single clicks do nothing here.
        If e.Clicks = 2 Then
            ' The dialog is seeded with the current count, names and inversion flags so the user
            ' edits existing values rather than starting empty.
            Dim frmG2 As New Frm_AND(_inputNo, _dictInputAND, _dictInputANDNot, 2)
            frmG2.ShowDialog()
            ' When the dialog is not confirmed, no field is touched and the layout stays as it
            ' was.
            If frmG2.GetChangeOK Then
                ' Input No
                _inputNo = frmG2.GetInputNo
                ' input name
                _dictInputAND = frmG2.GetInputIdxName
                ' OUTPUT name
                _outputName = frmG2.GetOutputName
                _dictInputANDNot = frmG2.GetInputIdxNot
                _outputNOT = frmG2.GetOutputNot
                ' Runs after all fields are reassigned so the redraw uses the values just taken
                ' from the dialog.
                UpdateGateInputOutput(_inputNo, _dictInputAND, _outputName, Button1, _btnHeight)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' after its getters have been read.
            frmG2.Dispose()
        End If
    End Sub
    Private Sub UpdateGateInputOutput(ByVal arg1_InputNo As Integer, ByVal arg2_InputIdxName As Dictionary(Of Integer, String), ByVal arg3_OutputName As String, ByVal arg4_btnADD As Button, ByVal arg5_btnHeight As Integer)
        ' INPUT(s)
        UpdateInputsVsbName(arg1_InputNo, arg2_InputIdxName, arg4_btnADD, arg5_btnHeight)
        ' OUTPUT
        OutputVsbName(arg3_OutputName)
    End Sub
    ''' <summary>
    ''' Any count outside 0 to 8 matches no case, so the layout is left unchanged. Button and
    ''' control heights grow with the count; with _btnHeight 45, counts 0 to 2 give a 45 button and
    ''' a 65 control.
    ''' </summary>
    Private Sub UpdateInputsVsbName(ByVal arg1_inputNo As Integer, ByVal arg2_inputIdxName As Dictionary(Of Integer, String), ByVal arg3_btnADD As Button, ByVal arg4_btnHeight As Integer)
        Try
            Select Case arg1_inputNo
                Case 0
                    Label1.Visible = False
                    Label2.Visible = False
                    arg3_btnADD.Height = (arg4_btnHeight)
                    Label9.Top = 30
                    Me.Height = 65
                Case 1
                    Label1.Visible = True
                    ' A missing key 0 or 1 throws, is caught below, and leaves the layout partly
                    ' applied, for example the label already made visible.
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = False
                    arg3_btnADD.Height = (arg4_btnHeight)
                    Label9.Top = 30
                    Me.Height = 65
                Case 2
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    arg3_btnADD.Height = (arg4_btnHeight)
                    Label9.Top = 30
                    ' 45 + 20 = 65, the same control height as cases 0 and 1.
                    Me.Height = arg3_btnADD.Height + 20
                Case 3
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    ' Each count from 3 up adds 20 to the button: 3 gives 45 + 2*10 = 65 with a
                    ' control of 85, and 4 gives 45 + 4*10 = 85 with a control of 105.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo - 1) * 10)
                    Label9.Top = 35
                    Me.Height = arg3_btnADD.Height + 20
                Case 4
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo) * 10)
                    ' The output label moves down with the taller button, 10 more per extra input
                    ' from count 4 on.
                    Label9.Top = 45
                    Me.Height = arg3_btnADD.Height + 20
                Case 5
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 1) * 10)
                    Label9.Top = 55
                    Me.Height = arg3_btnADD.Height + 20
                Case 6
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 2) * 10)
                    Label9.Top = 65
                    Me.Height = arg3_btnADD.Height + 20
                Case 7
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 3) * 10)
                    Label9.Top = 75
                    Me.Height = arg3_btnADD.Height + 20
                Case 8
                    Label1.Visible = True
                    Label1.Text = arg2_inputIdxName(0)
                    Label2.Visible = True
                    Label2.Text = arg2_inputIdxName(1)
                    ' The largest layout is 45 + 12*10 = 165 for the button and 185 for the
                    ' control.
                    arg3_btnADD.Height = arg4_btnHeight + ((arg1_inputNo + 4) * 10)
                    Label9.Top = 85
                    Me.Height = arg3_btnADD.Height + 20
            End Select
            
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the double-click handler carries
            ' on and disposes the dialog.
            MessageBox.Show("DK_XOR/UpdateInputsVsbName()" & vbCrLf & ex.Message, "XOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub OutputVsbName(ByVal arg1_outputName As String)
        Try
            ' A null, empty or whitespace-only output name hides the output label instead of
            ' showing blank text.
            If Not String.IsNullOrWhiteSpace(arg1_outputName) Then
                Label9.Visible = True
                Label9.Text = (arg1_outputName)
            Else
                Label9.Visible = False
            End If

        Catch ex As Exception
            ' As with the input redraw, a failure is reported in a message box rather than passed
            ' to the caller.
            MessageBox.Show("DK_XOR/OutputVsbName()" & vbCrLf & ex.Message, "XOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
