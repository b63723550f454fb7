Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D101's jobs (issue 19), run against the device stand-in (type code 53505).
<Collection("Program")>
Public Class WindowD101Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D101))
        RunOn(53505, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheGensetVoltage_AndTheTreeSwitchesPages()
        Run({"10246=2301", "10247=0"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("230.1", frm.Lbl_GnrlGens_Val_V_L1N.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Same(frm.TbPg_EngineScd, frm.TbCntrl_AllViewScd.TabPages(frm.TbCntrl_AllViewScd.SelectedIndex))
            End Sub)
    End Sub

End Class
