Public Class DK_HRM_440

#Region "Members"
    Private num As Byte
    Private val_I1 As UShort
    Private val_I2 As UShort
    Private val_I3 As UShort
    Private val_V1 As UShort
    Private val_V2 As UShort
    Private val_V3 As UShort
    ''' <summary>
    ''' Only its parity matters: it picks one of two background colours so neighbouring controls can
    ''' alternate.
    ''' </summary>
    Private tableBackColorOrder As Byte
#End Region

#Region "Properties"

    Public Property getNum() As Byte
        Get
            Return num
        End Get
        Set(value As Byte)
            num = value
            ' "D2" pads to at least two digits, so 7 shows as "07" while 123 stays "123".
            Me.lblNum.Text = num.ToString("D2")
        End Set
    End Property

    Public Property getVal_I1() As UShort
        Get
            Return val_I1
        End Get
        Set(value As UShort)
            val_I1 = value
            ' VB's "/" gives a Double, so 1234 becomes 123.4, is truncated at one decimal and
            ' shown as "123.4"; 0 shows "0.0" and 65535 shows "6553.5".
            Dim tempD As Double = val_I1 / 10
            Me.lblVal_I1.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property

    Public Property getVal_I2() As UShort
        Get
            Return val_I2
        End Get
        Set(value As UShort)
            val_I2 = value
            Dim tempD As Double = val_I2 / 10
            Me.lblVal_I2.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property

    Public Property getVal_I3() As UShort
        Get
            Return val_I3
        End Get
        Set(value As UShort)
            val_I3 = value
            Dim tempD As Double = val_I3 / 10
            Me.lblVal_I3.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property


    Public Property getVal_V1() As UShort
        Get
            Return val_V1
        End Get
        Set(value As UShort)
            val_V1 = value
            Dim tempD As Double = val_V1 / 10
            Me.lblVal_V1.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property

    Public Property getVal_V2() As UShort
        Get
            Return val_V2
        End Get
        Set(value As UShort)
            val_V2 = value
            Dim tempD As Double = val_V2 / 10
            Me.lblVal_V2.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property


    Public Property getVal_V3() As UShort
        Get
            Return val_V3
        End Get
        Set(value As UShort)
            val_V3 = value
            Dim tempD As Double = val_V3 / 10
            Me.lblVal_V3.Text = ((Math.Truncate((tempD) * 10)) / 10).ToString("F1")
        End Set
    End Property


    Public Property getTableBackColorOrder() As Byte
        Get
            Return tableBackColorOrder
        End Get
        Set(value As Byte)
            tableBackColorOrder = value
            ' Even values such as 0 or 2 give LightGray, and odd values such as 3 give Silver.
            If tableBackColorOrder Mod (2) = 0 Then
                Me.tableLayoutControl.BackColor = Color.LightGray
            Else
                Me.tableLayoutControl.BackColor = Color.Silver
            End If
        End Set
    End Property

#End Region

End Class
