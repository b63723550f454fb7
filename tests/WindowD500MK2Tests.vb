Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D500MK2's jobs (issue 28), run against the device stand-in (type code 54530) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD500MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D500MK2))
        RunOn(54530, values, job)
    End Sub

    ' Genset L1-N voltage 230.5 V (&H2806, two words), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegisters_AndTheTreesSwitchThePages()
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                frm.PollingTimer.Stop()
            End Sub)
    End Sub

End Class
