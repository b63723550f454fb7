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
    Public Sub Monitoring_ShowsTheMeasurements_AndTheTreesSwitchPages()
        Run({"10246=2301", "10247=0", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                Assert.Contains("D100MKII", frm.TlStrpLbl1_DeviceID.Text)
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(3)
                Assert.Same(frm.TbPg_EngineScd, frm.TbCntrl_AllViewScd.TabPages(frm.TbCntrl_AllViewScd.SelectedIndex))
                Answering("x", Sub() frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2))   ' its password is refused
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

End Class
