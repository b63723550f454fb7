''' <summary>
''' Readings of one feeder (or the main): line voltages, currents and cos φ of L1 to L3, and active,
''' reactive and apparent power per line and in total. The setters only store the values; the
''' labels are rewritten by UpdateValues, once all values of a reading are set.
''' </summary>
Public Class DK_Measurements_440

    Private _name As String = ""
    Private _VL_1, _VL_2, _VL_3 As Single
    Private _IL_1, _IL_2, _IL_3 As Single
    Private _CL_1, _CL_2, _CL_3 As Single
    Private _PA_T, _PL_1, _PL_2, _PL_3 As Single
    Private _QA_T, _QL_1, _QL_2, _QL_3 As Single
    Private _SA_T, _SL_1, _SL_2, _SL_3 As Single

    Public Property getName() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            lblName.Text = value
        End Set
    End Property

    Public Property VL_1() As Single
        Get
            Return _VL_1
        End Get
        Set(ByVal value As Single)
            _VL_1 = value
        End Set
    End Property

    Public Property VL_2() As Single
        Get
            Return _VL_2
        End Get
        Set(ByVal value As Single)
            _VL_2 = value
        End Set
    End Property

    Public Property VL_3() As Single
        Get
            Return _VL_3
        End Get
        Set(ByVal value As Single)
            _VL_3 = value
        End Set
    End Property

    Public Property IL_1() As Single
        Get
            Return _IL_1
        End Get
        Set(ByVal value As Single)
            _IL_1 = value
        End Set
    End Property

    Public Property IL_2() As Single
        Get
            Return _IL_2
        End Get
        Set(ByVal value As Single)
            _IL_2 = value
        End Set
    End Property

    Public Property IL_3() As Single
        Get
            Return _IL_3
        End Get
        Set(ByVal value As Single)
            _IL_3 = value
        End Set
    End Property

    Public Property CL_1() As Single
        Get
            Return _CL_1
        End Get
        Set(ByVal value As Single)
            _CL_1 = value
        End Set
    End Property

    Public Property CL_2() As Single
        Get
            Return _CL_2
        End Get
        Set(ByVal value As Single)
            _CL_2 = value
        End Set
    End Property

    Public Property CL_3() As Single
        Get
            Return _CL_3
        End Get
        Set(ByVal value As Single)
            _CL_3 = value
        End Set
    End Property

    Public Property PA_T() As Single
        Get
            Return _PA_T
        End Get
        Set(ByVal value As Single)
            _PA_T = value
        End Set
    End Property

    Public Property PL_1() As Single
        Get
            Return _PL_1
        End Get
        Set(ByVal value As Single)
            _PL_1 = value
        End Set
    End Property

    Public Property PL_2() As Single
        Get
            Return _PL_2
        End Get
        Set(ByVal value As Single)
            _PL_2 = value
        End Set
    End Property

    Public Property PL_3() As Single
        Get
            Return _PL_3
        End Get
        Set(ByVal value As Single)
            _PL_3 = value
        End Set
    End Property

    Public Property QA_T() As Single
        Get
            Return _QA_T
        End Get
        Set(ByVal value As Single)
            _QA_T = value
        End Set
    End Property

    Public Property QL_1() As Single
        Get
            Return _QL_1
        End Get
        Set(ByVal value As Single)
            _QL_1 = value
        End Set
    End Property

    Public Property QL_2() As Single
        Get
            Return _QL_2
        End Get
        Set(ByVal value As Single)
            _QL_2 = value
        End Set
    End Property

    Public Property QL_3() As Single
        Get
            Return _QL_3
        End Get
        Set(ByVal value As Single)
            _QL_3 = value
        End Set
    End Property

    Public Property SA_T() As Single
        Get
            Return _SA_T
        End Get
        Set(ByVal value As Single)
            _SA_T = value
        End Set
    End Property

    Public Property SL_1() As Single
        Get
            Return _SL_1
        End Get
        Set(ByVal value As Single)
            _SL_1 = value
        End Set
    End Property

    Public Property SL_2() As Single
        Get
            Return _SL_2
        End Get
        Set(ByVal value As Single)
            _SL_2 = value
        End Set
    End Property

    Public Property SL_3() As Single
        Get
            Return _SL_3
        End Get
        Set(ByVal value As Single)
            _SL_3 = value
        End Set
    End Property

    ''' <summary>
    ''' Writes every stored value to its label. Values are cut toward zero, not rounded: voltages and
    ''' powers to one decimal, currents and cos φ to two.
    ''' </summary>
    Public Sub UpdateValues()
        lbl_VL_1.Text = (Math.Truncate(_VL_1 * 10) / 10).ToString("F1")
        lbl_VL_2.Text = (Math.Truncate(_VL_2 * 10) / 10).ToString("F1")
        lbl_VL_3.Text = (Math.Truncate(_VL_3 * 10) / 10).ToString("F1")
        lbl_IL_1.Text = (Math.Truncate(_IL_1 * 100) / 100).ToString("F2")
        lbl_IL_2.Text = (Math.Truncate(_IL_2 * 100) / 100).ToString("F2")
        lbl_IL_3.Text = (Math.Truncate(_IL_3 * 100) / 100).ToString("F2")
        lbl_CL_1.Text = (Math.Truncate(_CL_1 * 100) / 100).ToString("F2")
        lbl_CL_2.Text = (Math.Truncate(_CL_2 * 100) / 100).ToString("F2")
        lbl_CL_3.Text = (Math.Truncate(_CL_3 * 100) / 100).ToString("F2")
        lbl_PA_T.Text = (Math.Truncate(_PA_T * 10) / 10).ToString("F1")
        lbl_PL_1.Text = (Math.Truncate(_PL_1 * 10) / 10).ToString("F1")
        lbl_PL_2.Text = (Math.Truncate(_PL_2 * 10) / 10).ToString("F1")
        lbl_PL_3.Text = (Math.Truncate(_PL_3 * 10) / 10).ToString("F1")
        lbl_QA_T.Text = (Math.Truncate(_QA_T * 10) / 10).ToString("F1")
        lbl_QL_1.Text = (Math.Truncate(_QL_1 * 10) / 10).ToString("F1")
        lbl_QL_2.Text = (Math.Truncate(_QL_2 * 10) / 10).ToString("F1")
        lbl_QL_3.Text = (Math.Truncate(_QL_3 * 10) / 10).ToString("F1")
        lbl_SA_T.Text = (Math.Truncate(_SA_T * 10) / 10).ToString("F1")
        lbl_SL_1.Text = (Math.Truncate(_SL_1 * 10) / 10).ToString("F1")
        lbl_SL_2.Text = (Math.Truncate(_SL_2 * 10) / 10).ToString("F1")
        lbl_SL_3.Text = (Math.Truncate(_SL_3 * 10) / 10).ToString("F1")
    End Sub

End Class
