Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D10's jobs, run against the device stand-in (type code 53517). The window's
' controls are private: they are found by name, its menu items in its menu strip.
<Collection("Program")>
Public Class WindowD10Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D10))
        RunOn(53517, values, job)
    End Sub

    Private Function Item(ByVal frm As MainFrm_D10, ByVal name As String) As ToolStripItem
        Dim menus As IEnumerable(Of ToolStripMenuItem) = Find(Of MenuStrip)(frm, "MnStrp_Main").Items.OfType(Of ToolStripMenuItem)()
        Return menus.SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)()).First(Function(i) i.Name = name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurementsAndAlarmsOnTheScadaPage()
        Run({"10242=23000", "10252=5000", "10259=5"},
            Sub(frm)
                Dim volts As Label = Find(Of Label)(frm, "Lbl_Gen_Val_V_L1N")
                Pump(2000)
                Assert.Equal("0.0 V", volts.Text)         ' the calibration page it opens on polls nothing
                Find(Of TabControl)(frm, "TbCntrl_MainsCnfg").SelectedIndex = 0
                WaitUntil(Function() volts.Text = "230 V")
                Assert.Equal("230 V", volts.Text)
                Assert.Equal("50 Hz", Find(Of Label)(frm, "Lbl_Mains_Val__Hz_FRQ").Text)
                Assert.Equal("●High alternator voltage" & vbCrLf & "●Input Voltage" & vbCrLf & vbCrLf, Find(Of Label)(frm, "Lbl_Alarm_Val_Alarm").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDeviceAndWriteBack()
        Run({"1=230", "20=125"},
            Sub(frm)
                Dim nominal As NumericUpDown = Find(Of NumericUpDown)(frm, "NumUpDwn_NominalVoltage")
                Dim excitation As NumericUpDown = Find(Of NumericUpDown)(frm, "NumUpDwn_ExcitationCurrentHighAlarmLimit")
                Press(Find(Of Button)(frm, "Btn_RdFrmDev"))
                Assert.Equal(230D, nominal.Value)
                Assert.Equal(12.5D, excitation.Value)
                nominal.Value = 240
                excitation.Value = 7.5D
                Press(Find(Of Button)(frm, "Btn_WrToDev"))
                frm.PollingTimer.Stop()
                Assert.Equal({240US, 75US}, {Register(1), Register(20)})
            End Sub)
    End Sub

    ' The device stops answering before Write To Device: the status says the write failed.
    <Fact>
    Public Sub WriteToADeviceThatNoLongerAnswers_ShowsWriteFail()
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(53517, port)
        Dim frm As MainFrm_D10 = Connect(Of MainFrm_D10)(port, conn)
        Press(Find(Of Button)(frm, "Btn_RdFrmDev"))
        device.Kill()
        device.WaitForExit()
        Press(Find(Of Button)(frm, "Btn_WrToDev"))
        frm.PollingTimer.Stop()
        Dim state As ToolStripItem = frm.Controls.OfType(Of ToolStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = "TlStrp_ReadState")
        Assert.Equal("WriteFail", state.Text)
        Disconnect(frm, conn)
        conn.Dispose()
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("d10_saved.prm")
        IO.File.Delete(file)
        Run({"26=200"},
            Sub(frm)
                Dim knee As NumericUpDown = Find(Of NumericUpDown)(frm, "NumUpDwn_KneeTargetVoltage")
                Press(Find(Of Button)(frm, "Btn_RdFrmDev"))
                Assert.Equal(200D, knee.Value)
                knee.Value = 210
                Assert.Equal("WriteOK", Press(Find(Of Button)(frm, "Btn_WrToFile"), file))
                Assert.Equal(88, New FileInfo(file).Length)
                knee.Value = 200
                Assert.Equal("ReadOK!", Press(Find(Of Button)(frm, "Btn_RdFrmFile"), file))
                Assert.Equal(210D, knee.Value)
            End Sub)
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Answering(file, Sub() conn.btn_Return.PerformClick())
        Dim offline As MainFrm_D10 = Application.OpenForms.OfType(Of MainFrm_D10)().Single()
        Assert.Equal(210D, Find(Of NumericUpDown)(offline, "NumUpDwn_KneeTargetVoltage").Value)
        Assert.True(Find(Of Button)(offline, "Btn_WrToFile").Enabled)
        offline.Dispose()
        conn.Dispose()
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ResetAlarmsAndResetPid_WriteTheirCommandRegisters()
        Run({},
            Sub(frm)
                Assert.Equal("Write OK... ", Press(Item(frm, "ResetAlarmsToolStripMenuItem")))
                Assert.Equal("Write OK... ", Press(Item(frm, "ResetPIDAndDevicStateToolStripMenuItem")))
                frm.PollingTimer.Stop()
                Assert.Equal({1US, 1US}, {Register(8194), Register(8192)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolsMenu_WritesTheCommandRegisters()
        Run({},
            Sub(frm)
                Assert.Equal("Write OK... ", Press(Item(frm, "ToolStripMenuItemBootMode")))
                Assert.Equal("Write OK... ", Press(Item(frm, "ReturnFactorySettingsToolStripMenuItem")))
                Assert.Equal("Write OK... ", Press(Item(frm, "RestartDeviceToolStripMenuItem")))
                frm.PollingTimer.Stop()
                Assert.Equal({1US, 1US, 1US}, {Register(38), Register(8193), Register(8196)})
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
                Item(frm, "AboutToolStripMenuItem").PerformClick()
                close.Stop()
                Assert.True(shown)
                Item(frm, "ExitToolStripMenuItem").PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromFile_RefusesAFileOfAnotherLengthOrSum()
        Dim file As String = DialogFile("d10_bad.prm")
        Run({},
            Sub(frm)
                Dim knee As NumericUpDown = Find(Of NumericUpDown)(frm, "NumUpDwn_KneeTargetVoltage")
                knee.Value = 220
                IO.File.WriteAllBytes(file, New Byte(89) {})
                Assert.Equal("Fileiswrongorcorrupt!", Press(Find(Of Button)(frm, "Btn_RdFrmFile"), file))
                Dim bytes(87) As Byte
                bytes(6) = 1                                   ' a word that the sum at the end does not hold
                IO.File.WriteAllBytes(file, bytes)
                Assert.Equal("Fileiswrongorcorrupt!", Press(Find(Of Button)(frm, "Btn_RdFrmFile"), file))
                Assert.Equal(220D, knee.Value)
            End Sub)
        IO.File.Delete(file)
    End Sub

End Class
