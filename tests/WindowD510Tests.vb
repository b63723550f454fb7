Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D510's jobs (issue 30), run against the device stand-in (type code 54544) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD510Tests

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = {"128=43690", "146=7"}

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D510))
        RunOn(Of MainFrm_D510)(54544, values, Sub(frm)
                                                  job(frm)
                                                  WaitUntil(Function() Not (frm.RequestPending AndAlso frm.PollingTimer.Enabled))
                                                  frm.PollingTimer.Stop()
                                              End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        ' Mains L1-N 230.5 V (&H2800, two words), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
        Run({"10240=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                Assert.Equal("230.5", frm.Lbl_Mains_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

End Class
