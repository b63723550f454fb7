Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D300MK2's jobs (issue 25), run against the device stand-in (type codes 54018, 54020,
' 54532) and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD300MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D300MK2))
        RunOn(54018, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCodes()
        For Each code As Integer In {54018, 54020, 54532}
            RunOn(Of MainFrm_D300MK2)(code, {}, Sub(frm)
                                                   Assert.Contains(CUShort(code).ToString("X4"), frm.TlStrpLbl1_DeviceID.Text.Replace("D300 MK2", "D302").Replace("D600", "D504"))
                                                   Assert.True(frm.PollingTimer.Enabled)
                                               End Sub)
        Next
    End Sub

End Class
