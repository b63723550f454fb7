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

    ' Genset L1-N volts 230.5 (&H2806), genset frequency 50.0 (&H2863), genset runs 1234 (&H2978),
    ' digital output 2 on (&H2B9C), the first alarm word after the input alarms (shutdown bit 48).
    Private ReadOnly ScadaValues() As String = {"10246=2305", "10339=500", "10616=1234", "11164=2", "10507=1"}

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        Run(ScadaValues, Sub(frm)
                             WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5" AndAlso frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                             Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                             Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                             Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                             Assert.Equal(1US, frm.DigOUTSts(1))
                             Assert.NotEqual("", frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
                             frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                             Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                             frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                             Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
                         End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        Run({"128=43690", "146=7"}, Sub(frm)
                                        Press(frm.Btn_RdFrmDev)
                                        Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                                        frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                                        Press(frm.Btn_WrToDev)
                                        frm.PollingTimer.Stop()
                                        Assert.Equal(4US, Register(146))
                                    End Sub)
    End Sub

    <Fact>
    Public Sub PanelKey_IsSentToTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_Pnl_Down)
                    frm.PollingTimer.Stop()
                    Assert.Equal(&H400US, Register(8193))
                End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_UserOutputs_3)
                    frm.PollingTimer.Stop()
                    Assert.Equal(3US, Register(8201))
                End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOffSwitchTheDaysHours()
        Run({}, Sub(frm)
                    frm.Btn_Schdl_MonAllOn.PerformClick()
                    Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                    frm.Btn_Schdl_MonAllOff.PerformClick()
                    Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub Clock_IsSetFromThePcTime()
        Run({}, Sub(frm)
                    frm.RdBtn_Cnfg_MdPcTm.Checked = True
                    Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                    frm.PollingTimer.Stop()
                    Assert.Equal(CUShort(Date.Now.Year - 2000), Register(&H1400))
                    Assert.Equal(CUShort(Date.Now.Month), Register(&H1401))
                End Sub)
    End Sub

End Class
