Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D500LiteMK2's jobs (issue 27), run against the device stand-in (type codes 54531, 54533)
' and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD500LiteMK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D500LiteMK2))
        RunOn(54531, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({}, Sub(frm)
                    Assert.Contains("D500 Lite MK2", frm.TlStrpLbl1_DeviceID.Text)
                    Assert.True(frm.PollingTimer.Enabled)
                End Sub)
    End Sub

End Class
