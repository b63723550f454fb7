''' <summary>
''' Holds eleven measured values (three frequencies, three Tan values, supply voltage, battery
''' voltage and current, VN and IN) and shows each on its own label. Every setter stores the raw
''' value in its backing field, then rewrites only its own label. The label text is truncated toward
''' zero to a fixed number of decimals and gets a unit suffix. Getters return the stored value, not
''' the truncated text, and no setter depends on another, so they can be called in any order.
''' </summary>
Public Class DK_Measurements_Main_440
#Region " Initialisierungen "
#Region " Lokale Variable "
    ''' <summary>
    ''' These backing fields keep the unrounded values and start at 0. A label changes only after
    ''' its property has been set at least once.
    ''' </summary>
    Private _FreqL1Val As Single
    Private _FreqL2Val As Single
    Private _FreqL3Val As Single
    Private _TanL1Val As Single
    Private _TanL2Val As Single
    Private _TanL3Val As Single
    Private _SupplyVal As Single
    Private _BattVVal As Single
    Private _BattIVal As Single
    Private _VNVal As Single
    Private _INVal As Single
#End Region
#End Region
#Region " Werte Eigenschaften "
    Public Property FreqL1Val() As Single
        Get
            Return _FreqL1Val
        End Get
        Set(ByVal value As Single)
            _FreqL1Val = value
            ' Truncating instead of rounding leaves a value of 49.987 as 4998.7, then 4998, then
            ' 49.98, so the label reads "49.98Hz", not "49.99Hz". Negative values truncate toward
            ' zero, so -1.239 shows as "-1.23Hz". ToString uses the current culture's decimal
            ' separator.
            lblFreq_L1.Text = (Math.Truncate(_FreqL1Val * 100) / 100).ToString("F2") + "Hz"
        End Set
    End Property
    Public Property FreqL2Val() As Single
        Get
            Return _FreqL2Val
        End Get
        Set(ByVal value As Single)
            _FreqL2Val = value
            lblFreq_L2.Text = (Math.Truncate(_FreqL2Val * 100) / 100).ToString("F2") + "Hz"
        End Set
    End Property
    Public Property FreqL3Val() As Single
        Get
            Return _FreqL3Val
        End Get
        Set(ByVal value As Single)
            _FreqL3Val = value
            lblFreq_L3.Text = (Math.Truncate(_FreqL3Val * 100) / 100).ToString("F2") + "Hz"
        End Set
    End Property
    Public Property TanL1Val() As Single
        Get
            Return _TanL1Val
        End Get
        Set(ByVal value As Single)
            _TanL1Val = value
            ' Tan values keep one decimal, so 12.39 becomes 123.9, then 123, then 12.3, and the
            ' label reads "12.3%".
            lblTan_L1.Text = (Math.Truncate(_TanL1Val * 10) / 10).ToString("F1") + "%"
        End Set
    End Property
    Public Property TanL2Val() As Single
        Get
            Return _TanL2Val
        End Get
        Set(ByVal value As Single)
            _TanL2Val = value
            lblTan_L2.Text = (Math.Truncate(_TanL2Val * 10) / 10).ToString("F1") + "%"
        End Set
    End Property
    Public Property TanL3Val() As Single
        Get
            Return _TanL3Val
        End Get
        Set(ByVal value As Single)
            _TanL3Val = value
            lblTan_L3.Text = (Math.Truncate(_TanL3Val * 10) / 10).ToString("F1") + "%"
        End Set
    End Property
    Public Property SupplyVal() As Single
        Get
            Return _SupplyVal
        End Get
        Set(ByVal value As Single)
            _SupplyVal = value
            lblSupply.Text = (Math.Truncate(_SupplyVal * 10) / 10).ToString("F1") + "V"
        End Set
    End Property
    Public Property BattVVal() As Single
        Get
            Return _BattVVal
        End Get
        Set(ByVal value As Single)
            _BattVVal = value
            lblBattV.Text = (Math.Truncate(_BattVVal * 10) / 10).ToString("F1") + "V"
        End Set
    End Property
    Public Property BattIVal() As Single
        Get
            Return _BattIVal
        End Get
        Set(ByVal value As Single)
            _BattIVal = value
            ' Battery current keeps three decimals, so 0.12345 becomes 123.45, then 123, then
            ' 0.123, and the label reads "0.123A".
            lblBattI.Text = (Math.Truncate(_BattIVal * 1000) / 1000).ToString("F3") + "A"
        End Set
    End Property
    Public Property VNVal() As Single
        Get
            Return _VNVal
        End Get
        Set(ByVal value As Single)
            _VNVal = value
            lblVN.Text = (Math.Truncate(_VNVal * 10) / 10).ToString("F1") + "V"
        End Set
    End Property
    Public Property INVal() As Single
        Get
            Return _INVal
        End Get
        Set(ByVal value As Single)
            _INVal = value
            ' IN keeps two decimals, unlike VN above it, which keeps one.
            lblIN.Text = (Math.Truncate(_INVal * 100) / 100).ToString("F2") + "A"
        End Set
    End Property


#End Region

End Class
