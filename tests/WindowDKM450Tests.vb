Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_DKM450's jobs, run against the device stand-in (type code 54352).
<Collection("Program")>
Public Class WindowDKM450Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_DKM450))
        RunOn(54352, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheTestPageValues()
        Run({"10291=1", "10294=7"},
            Sub(frm)
                Dim until As Date = Date.Now.AddSeconds(60)
                While frm.Lbl_Val_RS485TestCntr1.Text <> "7" AndAlso Date.Now < until
                    Pump(100)
                End While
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

    ' After a write to the device the file buttons are usable again.
    <Fact>
    Public Sub WriteToDevice_LeavesTheFileButtonsEnabled()
        Run({},
            Sub(frm)
                frm.TbCntrl_MainsCnfg.SelectedIndex = 1
                Press(frm.Btn_RdFrmDev)
                Press(frm.Btn_WrToDev)
                Assert.True(frm.Btn_WrToFile.Enabled)
                Assert.True(frm.Btn_RdFrmFile.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("DKM450Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54352, port)
        Try
            Dim frm As MainFrm_DKM450 = Connect(Of MainFrm_DKM450)(port, conn)
            frm.TbCntrl_MainsCnfg.SelectedIndex = 1
            Press(frm.Btn_RdFrmDev)
            frm.MskdTxtBx_Cnfg_Srvr1Adr.Text = "srv.example"
            frm.NumUpDwn_Cnfg_Srvr1Port1.Value = 789
            Assert.Equal("WriteOK", Press(frm.Btn_WrToFile, file))
            Assert.Equal(1612, New FileInfo(file).Length)
            frm.MskdTxtBx_Cnfg_Srvr1Adr.Text = ""
            frm.NumUpDwn_Cnfg_Srvr1Port1.Value = 1
            Assert.Equal("ReadOK!", Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(789D, frm.NumUpDwn_Cnfg_Srvr1Port1.Value)
            Assert.StartsWith("srv.example", frm.MskdTxtBx_Cnfg_Srvr1Adr.Text)
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_DKM450)().First()
            Assert.Equal(789D, frm.NumUpDwn_Cnfg_Srvr1Port1.Value)
            Assert.StartsWith("srv.example", frm.MskdTxtBx_Cnfg_Srvr1Adr.Text)
            Assert.True(frm.Btn_WrToFile.Enabled)
            frm.TbCntrl_MainsCnfg.SelectedIndex = 1
            IO.File.WriteAllBytes(file, New Byte(1609) {})      ' a file of another length is refused
            Assert.Equal("Fileiswrongorcorrupt!", Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(789D, frm.NumUpDwn_Cnfg_Srvr1Port1.Value)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SetAndGetTheDeviceClock()
        Run({},
            Sub(frm)
                frm.RdBtn_Cnfg_MdPcTm.Checked = True
                Assert.False(frm.DtTmPckr_Cnfg_MdDate.Enabled)
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                Press(frm.Btn_Cnfg_Mdl_TimeGet)
                Assert.Equal(Date.Today, frm.DtTmPckr_Cnfg_DvDate.Value.Date)
                frm.RdBtn_Cnfg_MdUsrTm.Checked = True
                Assert.True(frm.DtTmPckr_Cnfg_MdDate.Enabled)
                frm.DtTmPckr_Cnfg_MdDate.Value = New Date(2024, 5, 6)
                frm.DtTmPckr_Cnfg_MdTime.Value = New Date(2024, 5, 6, 7, 8, 9)
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                Press(frm.Btn_Cnfg_Mdl_TimeGet)
                Assert.Equal(New Date(2024, 5, 6), frm.DtTmPckr_Cnfg_DvDate.Value.Date)
                Assert.Equal(New TimeSpan(7, 8, 9), frm.DtTmPckr_Cnfg_DvTime.Value.TimeOfDay)
            End Sub)
    End Sub

    ' The device clock (5120: year, month, day, day of week, hour, minute, second) read on a PC whose calendar is not the Gregorian one.
    <Fact>
    Public Sub GetTheDeviceClock_UnderAnotherCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Run({"5120=2024", "5121=5", "5122=6", "5123=1", "5124=7", "5125=8", "5126=9"},
            Sub(frm)
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("th-TH")
                Try
                    Press(frm.Btn_Cnfg_Mdl_TimeGet)
                Finally
                    Threading.Thread.CurrentThread.CurrentCulture = culture
                End Try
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
                Assert.True(frm.Lbl_Test_Mode_Activation.Visible)
                Press(frm.DisableTestModeToolStripMenuItem)
                Assert.False(frm.Lbl_Test_Mode_Activation.Visible)
                frm.PollingTimer.Stop()
                Assert.Equal({1US, 1US, 14536US, 1US, 1US}, {Register(8200), Register(8195), Register(8210), Register(8225), Register(8226)})
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutBox_ExitClosesTheWindows()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                Dim close As New Timer With {.Interval = 200}
                AddHandler close.Tick, Sub()
                                           For Each about As AboutFrm In Application.OpenForms.OfType(Of AboutFrm)().Where(Function(f) f.Visible).ToList()
                                               shown = True
                                               about.Btn_About_OK.PerformClick()
                                           Next
                                       End Sub
                close.Start()
                frm.AboutToolStripMenuItem.PerformClick()
                close.Stop()
                Assert.True(shown)
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.Empty(Application.OpenForms)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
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
