''' <summary>
''' Energy counters of one feeder, per line: active (P), inductive reactive (Qi) and capacitive
''' reactive (Qc). Each setter stores the counter and shows it in its label.
''' </summary>
Public Class DK_Energy_440

    Private _P_L1, _P_L2, _P_L3, _Qi_L1, _Qi_L2, _Qi_L3, _Qc_L1, _Qc_L2, _Qc_L3 As UInt64

    Public Property P_L1() As UInt64
        Get
            Return _P_L1
        End Get
        Set(ByVal value As UInt64)
            _P_L1 = value
            lbl_P_L1.Text = value.ToString()
        End Set
    End Property

    Public Property P_L2() As UInt64
        Get
            Return _P_L2
        End Get
        Set(ByVal value As UInt64)
            _P_L2 = value
            lbl_P_L2.Text = value.ToString()
        End Set
    End Property

    Public Property P_L3() As UInt64
        Get
            Return _P_L3
        End Get
        Set(ByVal value As UInt64)
            _P_L3 = value
            lbl_P_L3.Text = value.ToString()
        End Set
    End Property

    Public Property Qi_L1() As UInt64
        Get
            Return _Qi_L1
        End Get
        Set(ByVal value As UInt64)
            _Qi_L1 = value
            lbl_Qi_L1.Text = value.ToString()
        End Set
    End Property

    Public Property Qi_L2() As UInt64
        Get
            Return _Qi_L2
        End Get
        Set(ByVal value As UInt64)
            _Qi_L2 = value
            lbl_Qi_L2.Text = value.ToString()
        End Set
    End Property

    Public Property Qi_L3() As UInt64
        Get
            Return _Qi_L3
        End Get
        Set(ByVal value As UInt64)
            _Qi_L3 = value
            lbl_Qi_L3.Text = value.ToString()
        End Set
    End Property

    Public Property Qc_L1() As UInt64
        Get
            Return _Qc_L1
        End Get
        Set(ByVal value As UInt64)
            _Qc_L1 = value
            lbl_Qc_L1.Text = value.ToString()
        End Set
    End Property

    Public Property Qc_L2() As UInt64
        Get
            Return _Qc_L2
        End Get
        Set(ByVal value As UInt64)
            _Qc_L2 = value
            lbl_Qc_L2.Text = value.ToString()
        End Set
    End Property

    Public Property Qc_L3() As UInt64
        Get
            Return _Qc_L3
        End Get
        Set(ByVal value As UInt64)
            _Qc_L3 = value
            lbl_Qc_L3.Text = value.ToString()
        End Set
    End Property

End Class
