Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_GB500's jobs (issue 34), run against the device stand-in (type code 54533, &HD505)
' and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowGB500Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_GB500))
        RunOn(54533, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({}, Sub(frm)
                    Assert.True(frm.Visible)
                    Assert.True(frm.PollingTimer.Enabled)
                End Sub)
    End Sub

End Class
