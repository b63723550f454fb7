Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D545's jobs (issue 31), run against the device stand-in (type code 54597) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD545Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D545))
        RunOn(54597, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({}, Sub(frm)
                    Assert.Contains("D545", frm.TlStrpLbl1_DeviceID.Text)
                    Assert.True(frm.PollingTimer.Enabled)
                End Sub)
    End Sub

End Class
