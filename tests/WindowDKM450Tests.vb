Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_DKM450's jobs (issue 9), run against the device stand-in (type code 54352).
<Collection("Program")>
Public Class WindowDKM450Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_DKM450))
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54352, port, ValuesFile(values))
        Try
            Dim frm As MainFrm_DKM450 = Connect(Of MainFrm_DKM450)(port, conn)
            job(frm)
            Disconnect(frm, conn)
            conn.Dispose()
        Finally
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheTestPageValues()
        Run({"10291=1", "10294=7"},
            Sub(frm)
                Pump(3500)
                Assert.True(frm.Lbl_Test_Mode_Activation.Visible)
                Assert.Equal("7", frm.Lbl_Val_RS485TestCntr1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDeviceAndWriteBack()
        Run({"346=123"},
            Sub(frm)
                frm.TbCntrl_MainsCnfg.SelectedIndex = 1
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(123D, frm.NumUpDwn_Cnfg_Snmp1Port1.Value)
                frm.NumUpDwn_Cnfg_Snmp1Port1.Value = 456
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(456US, Register(346))
            End Sub)
    End Sub

    <Fact>
    Public Sub SetAndGetTheDeviceClock()
        Run({},
            Sub(frm)
                frm.RdBtn_Cnfg_MdUsrTm.Checked = True
                frm.DtTmPckr_Cnfg_MdDate.Value = New Date(2024, 5, 6)
                frm.DtTmPckr_Cnfg_MdTime.Value = New Date(2024, 5, 6, 7, 8, 9)
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                Press(frm.Btn_Cnfg_Mdl_TimeGet)
                Assert.Equal(New Date(2024, 5, 6), frm.DtTmPckr_Cnfg_DvDate.Value.Date)
                Assert.Equal(New TimeSpan(7, 8, 9), frm.DtTmPckr_Cnfg_DvTime.Value.TimeOfDay)
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolsMenu_WritesTheCommandRegisters()
        Run({},
            Sub(frm)
                Press(frm.ToolStripMenuItemBootMode)
                Press(frm.ReturnFactorySettingsToolStripMenuItem)
                Press(frm.RestartDeviceToolStripMenuItem)
                Press(frm.EnableTestModeToolStripMenuItem)
                Press(frm.DisableTestModeToolStripMenuItem)
                frm.PollingTimer.Stop()
                Assert.Equal({1US, 1US, 14536US, 1US, 1US}, {Register(8200), Register(8195), Register(8210), Register(8225), Register(8226)})
            End Sub)
    End Sub

    <Fact>
    Public Sub InputFlagButtons_ToggleTheirBit()
        Run({"160=1"},
            Sub(frm)
                frm.TbCntrl_MainsCnfg.SelectedIndex = 2
                Press(frm.Btn_InputFlag_3)
                frm.PollingTimer.Stop()
                Assert.Equal(5US, Register(160))
            End Sub)
    End Sub

End Class
