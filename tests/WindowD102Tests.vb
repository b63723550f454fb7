Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D102's jobs (issue 20), run against the device stand-in (type code 53504).
<Collection("Program")>
Public Class WindowD102Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D102))
        RunOn(53504, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurements()
        Run({},
            Sub(frm)
                Pump(3000)
                Console.WriteLine("ID=" & frm.TlStrpLbl1_DeviceID.Text & " rd=" & frm.Btn_RdFrmDev.Enabled & " poll=" & frm.PollingTimer.Enabled & " data=" & frm.TlStrpLbl1_DataSts.Text)
                Assert.Contains("D100", frm.TlStrpLbl1_DeviceID.Text)
            End Sub)
    End Sub

End Class
