Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D470's jobs (issue 26), run against the device stand-in (type code &HD470 = 54384).
<Collection("Program")>
Public Class WindowD470Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D470))
        RunOn(Of MainFrm_D470)(54384, values,
                               Sub(frm)
                                   job(frm)
                                   WaitUntil(Function() Not frm.RequestPending)
                                   frm.PollingTimer.Stop()
                               End Sub)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({},
            Sub(frm)
                Assert.Equal(2, frm.DeviceType)
                Assert.StartsWith("Device ID: D470", frm.TlStrpLbl1_DeviceID.Text)
                Assert.True(frm.PollingTimer.Enabled)
            End Sub)
    End Sub

End Class
