Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D300's jobs (issue 24), run against the device stand-in (type code 54016).
<Collection("Program")>
Public Class WindowD300Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D300))
        RunOn(Of MainFrm_D300)(54016, values, Sub(frm)
                                                  job(frm)
                                                  WaitUntil(Function() Not (frm.RequestPending AndAlso frm.PollingTimer.Enabled))
                                                  frm.PollingTimer.Stop()
                                              End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurements()
        Run({"10240=2305"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_L1N.Text.StartsWith("230.5"))
                Assert.StartsWith("230.5", frm.Lbl_Mains_Val_V_L1N.Text)
            End Sub)
    End Sub

End Class
