Imports DK_MultiControls
Imports Xunit

' The controls of DK_MultiControls hold a device register's raw value behind what the user edits.
Public Class ControlsTests

    <Fact>
    Public Sub ComboControl_KeepsTheRawRegisterValueBehindTheScaledBox()
        Dim cc As New DK_ComboControl With {.LowLimit = 0, .HighLimit = 3000, .DefaultValue = 2300, .DivideRatio = 10}
        cc.UpdateAll()
        Assert.Equal(2300, cc.ReadValue)
        cc.ReadValue = 1234
        Assert.Equal(1234, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub ComboControl_HalfRatiosShiftTheSliderByHalfTheRange()
        Dim cc As New DK_ComboControl With {.LowLimit = 0, .HighLimit = 100, .DefaultValue = 20, .DivideRatio = 50}
        cc.UpdateAll()
        Assert.Equal(70, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub IPSelect_TextPackedWordAndBytesAgree()
        Dim ip As New DK_IPSelectControl
        ip.IPasString = "127.1.2.30"
        Assert.Equal(&H7F01021EUI, ip.Value)
        Assert.Equal(New Byte() {127, 1, 2, 30}, ip.ByteValue)
        ip.IPasString = "not an address"
        Assert.Equal("127.1.2.30", ip.IPasString)
    End Sub

End Class
