Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D200's jobs (issue 22), run through the window's own code against the device stand-in
' (type code 53760) and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD200Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D200))
        RunOn(53760, values, Sub(frm As MainFrm_D200)
                                 job(frm)
                                 WaitUntil(Function() Not frm.RequestPending)
                                 frm.PollingTimer.Stop()
                             End Sub)
    End Sub

    ' Genset voltage L1 230.5 V (&H2806), frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegisters_AndTheTreeSwitchesThePages()
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                Assert.Contains("D200", frm.TlStrpLbl1_DeviceID.Text)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
            End Sub)
    End Sub

End Class
