Imports D9001D
Imports Xunit

' MainFrm_D100 (issue 48): no selection opens it; created as the connection window creates its
' siblings, once the stand-in (type code 53504, whose window is MainFrm_D102) is connected.
<Collection("Program")>
Public Class WindowD100Tests

    <Fact>
    Public Sub CreatedAndShown_PollsTheConnectedDevice()
        RunOn(53504, {"10246=2301"},
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Dim frm As New MainFrm_D100
                Dim said As List(Of String) = MessagesDuring(Sub()
                                                                 frm.Show()
                                                                 WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                                                             End Sub)
                Assert.Empty(said)   ' its pages find the items and ranges they index
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                frm.PollingTimer.Stop()
                frm.Dispose()
            End Sub)
    End Sub

End Class
