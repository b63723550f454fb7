Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D700MK2's jobs (issue 32), run against the device stand-in (type code 55042).
<Collection("Program")>
Public Class WindowD700MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D700MK2))
        RunOn(55042, values, job)
    End Sub

    <Fact>
    Public Sub OpensFromTheConnectionWindow_AndShowsTheRegistersOnItsOwnTimer()
        ' Genset L1-N voltage 230.5 V (&H2806).
        Run({"10246=2305"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
            End Sub)
    End Sub

    ' The program block's mark at register 128 and its web refresh period (SRegParam 12) at 158.
    Private ReadOnly ConfigValues() As String = {"128=43690", "158=7"}

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_WebRfrsh.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavesToAPrmFile_AndReadsItBack()
        Dim file As String = DialogFile("D700MK2Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Press(frm.Btn_WrToFile, file)
                Assert.True(IO.File.Exists(file))
                Assert.Equal(MainControlModule.languageDict("ReadOK!"), Press(frm.Btn_RdFrmFile, file))
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub PanelKey_IsSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                frm.PollingTimer.Stop()
                Assert.Equal(&H400US, Register(8193))
            End Sub)
    End Sub

End Class
