''' <summary>
''' Edit dialog of the compare block (DK_CMP): the number of inputs and a name per input. The
''' values are handed back only when OK is pressed.
''' </summary>
Public Class Frm_CMP

#Region "VARIABLES"
    Private _changeOK As Boolean = False
    Private _txtInputs() As TextBox
#End Region

#Region "CONSTRUCTOR"

    ''' <summary>
    ''' Shows the caller's input names under keys 0 to inputNo - 1. maxInputNo caps the number of
    ''' inputs the block can draw.
    ''' </summary>
    Public Sub New(ByVal inputNo As Integer, ByVal inputIdxName As Dictionary(Of Integer, String), ByVal maxInputNo As Integer)
        InitializeComponent()

        _txtInputs = {txt_Input1, txt_Input2, txt_Input3, txt_Input4, txt_Input5, txt_Input6, txt_Input7, txt_Input8}

        For idx As Integer = 0 To _txtInputs.Length - 1
            If inputIdxName IsNot Nothing AndAlso inputIdxName.ContainsKey(idx) Then _txtInputs(idx).Text = inputIdxName(idx)
        Next

        nmUpDw_InputNo.Maximum = Math.Min(maxInputNo, _txtInputs.Length)
        nmUpDw_InputNo.Value = Math.Max(0, Math.Min(inputNo, CInt(nmUpDw_InputNo.Maximum)))
        ShowInputRows()
    End Sub

#End Region

#Region "RESULTS"

    ''' <summary>
    ''' True only when the dialog was closed with OK.
    ''' </summary>
    Public ReadOnly Property GetChangeOK() As Boolean
        Get
            Return _changeOK
        End Get
    End Property

    Public ReadOnly Property GetInputNo() As Integer
        Get
            Return CInt(nmUpDw_InputNo.Value)
        End Get
    End Property

    ''' <summary>
    ''' A new dictionary with the names of the shown inputs under keys 0 to GetInputNo - 1.
    ''' </summary>
    Public ReadOnly Property GetInputIdxName() As Dictionary(Of Integer, String)
        Get
            Dim dict As New Dictionary(Of Integer, String)
            For idx As Integer = 0 To GetInputNo - 1
                dict.Add(idx, _txtInputs(idx).Text)
            Next
            Return dict
        End Get
    End Property

#End Region

#Region "EVENTS"

    Private Sub nmUpDw_InputNo_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmUpDw_InputNo.ValueChanged
        ShowInputRows()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        _changeOK = True
    End Sub

    ''' <summary>
    ''' Shows one row per input; the rows past the input count are hidden.
    ''' </summary>
    Private Sub ShowInputRows()
        If _txtInputs Is Nothing Then Exit Sub
        Dim rowLabels() As Label = {lbl_Input1, lbl_Input2, lbl_Input3, lbl_Input4, lbl_Input5, lbl_Input6, lbl_Input7, lbl_Input8}
        For idx As Integer = 0 To _txtInputs.Length - 1
            rowLabels(idx).Visible = idx < nmUpDw_InputNo.Value
            _txtInputs(idx).Visible = idx < nmUpDw_InputNo.Value
        Next
    End Sub

#End Region

End Class
