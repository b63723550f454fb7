Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D710's jobs (issue 33), run against the device stand-in (type code 55056).
<Collection("Program")>
Public Class WindowD710Tests

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = {"128=43690", "146=7"}

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D710))
        RunOn(55056, values, job)
    End Sub

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        ' Genset L1-N voltage 230.5 V (&H2806), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Assert.Equal("", Press(frm.Btn_RdFrmDev))
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Assert.Equal("", Press(frm.Btn_WrToDev))
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

End Class
