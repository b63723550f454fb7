Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D501's jobs (issue 29), run against the device stand-in (type code 54529).
<Collection("Program")>
Public Class WindowD501Tests

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = {"128=43690", "146=7"}

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D501))
        RunOn(54529, values, job)
    End Sub

    <Fact>
    Public Sub Opens_AndReadsAndWritesTheConfiguration()
        Run(ConfigValues,
            Sub(frm)
                Assert.True(frm.PollingTimer.Enabled)
                Assert.Equal("", Press(frm.Btn_RdFrmDev))
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Assert.Equal("", Press(frm.Btn_WrToDev))
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

End Class
