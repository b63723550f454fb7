Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_410's jobs (issue 39), run against the device stand-in (type code 54288) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class Window410Tests

    ' The device's identity (D410, software 2.3, hardware 3) at &H52AA, which the window checks.
    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_410))
        RunOn(54288, {"21162=54288", "21163=23", "21164=3"}.Concat(values).ToArray(), job)
    End Sub

    ' The current transformer ratio of DK410.xml: buffer bytes 74-75, register &H20 + 37.
    Private Shared Function Ratio(ByVal frm As frmGlobalMain_410) As DK_MultiControls.DK_NumericUpDown
        Return Find(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_CurrentTrf.Ratio")
    End Function

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesMeasurementsAndTheTreeSwitchesPages()
        Run({"20480=2301", "20492=123"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0      ' the window opens on the page last chosen
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("0.123A", frm.Lbl_Mains_Val_A_I1.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(5)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        Run({"69=50"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal(50, Ratio(frm).ReadValue)
                Ratio(frm).ReadValue = 75
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal(75US, Register(69))
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_IsNotOffered()
        Run({},
            Sub(frm)
                Assert.False(frm.UploadLogoToolStripMenuItem.Visible)
            End Sub)
    End Sub

End Class
