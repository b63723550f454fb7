Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D102's jobs, run against the device stand-in (type code 53504).
<Collection("Program")>
Public Class WindowD102Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D102))
        RunOn(53504, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurements_AndTheTreesSwitchPages()
        Run({"10246=2301", "10247=0", "10616=1234", "10617=1"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                Assert.Contains("D100MKII", frm.TlStrpLbl1_DeviceID.Text)
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("66770", frm.Lbl_Cntrs_GensRun_Val.Text)   ' 1 * 65536 + 1234
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(3)
                Assert.Same(frm.TbPg_EngineScd, frm.TbCntrl_AllViewScd.TabPages(frm.TbCntrl_AllViewScd.SelectedIndex))
                Answering("x", Sub() frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2))   ' its password is refused
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

    ' Alarm 256, the last one, is bit 15 of the sixteenth shutdown word (10504 + 15).
    <Fact>
    Public Sub Monitoring_ShowsShutdownAlarm256()
        Dim text As String = ModBusRam.AlarmDefStr_D100(255).Trim()
        Run({"10519=32768"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Alarm_Val_ShtDwn.Text.Contains(text))
                Assert.Contains(text, frm.Lbl_Alarm_Val_ShtDwn.Text)
            End Sub)
    End Sub

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    <Fact>
    Public Sub ReadFromDevice_AndWriteAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    <Fact>
    Public Sub WriteToDevice_StoresASouthernLatitude()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NmUpDown_Latitude.Value = -12.5D
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&HFF41US, Register(130))      ' -12.5 is stored as 2^32 - 12500001, high word first
            End Sub)
    End Sub

    ' Each register holds two characters of the e-mail address: "ab" is &H6261 at 734 (the IO
    ' block's offset 94; the window's buffer holds register 128 + n at n).
    <Fact>
    Public Sub WriteToDevice_StoresEveryCharacterOfTheEMailAddress()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.MskdTxtBx_Cnfg_EMailAdr1a.Text = "ab"
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&H6261US, Register(734))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D102Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(53504, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D102 = Connect(Of MainFrm_D102)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, file)
            Assert.True(New FileInfo(file).Length > 0)
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, file)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D102)().First()
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            IO.File.WriteAllBytes(file, New Byte(99) {})      ' a short file is refused
            Assert.Contains("File is wrong or corrupt!", Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                frm.PollingTimer.Stop()
                Assert.Equal(256US, Register(8193))
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Assert.NotEmpty(rows)
                Dim csv As String = DialogFile("d102_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Dim text As String = File.ReadAllText(csv)
                File.Delete(csv)
                Assert.Contains("D100", text)
            End Sub)
    End Sub

    ' The newest event is slot 0 (last index 1); its engine temperature byte &HF6 is -10, in 2 degree steps.
    <Fact>
    Public Sub Events_ShowASubZeroTemperature()
        Run({"11169=1", "3072=2048", "3084=246"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Assert.StartsWith("-020 °C", CStr(frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_EngTemp").Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({},
            Sub(frm)
                Answering("", Sub() Press(frm.Btn_Rst_GenkW))
                Press(frm.Btn_SetMainsTotalKVArhInd, "1234")
                frm.PollingTimer.Stop()
                Assert.Equal(64US, Register(&H2004))
                Assert.Equal({1234US, 43690US}, {Register(3072), Register(&H2014)})   ' the value, then the counter's command
                Assert.Contains(languageDict("CntrsSetClearMsg4"), Answering("", Sub() frm.btn_EngineRunHours_write.PerformClick()))
                Assert.Contains(languageDict("CntrsSetClearMsg1"), Answering("100", Sub() frm.btn_EngineRunHours_write.PerformClick()))
                Assert.Equal({100US, 43690US}, {Register(3072), Register(8216)})
            End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOff()
        Run({},
            Sub(frm)
                frm.Btn_Schdl_MonAllOn.PerformClick()
                Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                frm.Btn_Schdl_MonAllOff.PerformClick()
                Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                frm.PollingTimer.Stop()
                Assert.Equal(3US, Register(8201))
                Global.My.Settings.UserRelay1 = "Pump"
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.lbl_UserOutputs_1, {EventArgs.Empty})   ' a label has no PerformClick
                Assert.Equal("Pump", frm.lbl_UserOutputs_1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Clock_IsSetFromThePcTime()
        Run({},
            Sub(frm)
                frm.RdBtn_Cnfg_MdPcTm.Checked = True
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                frm.PollingTimer.Stop()
                Assert.Equal(CUShort(Date.Now.Year - 2000), Register(&H1400))
                Assert.Equal(CUShort(Date.Now.Month), Register(&H1401))
            End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonicScales_StepUpAndDown()
        Run({},
            Sub(frm)
                frm.Btn_Scope_Graph_Scl_Up.PerformClick()
                frm.Btn_Scope_Graph_Scl_Up.PerformClick()
                Assert.Equal(2048.0, frm.ScopeChart.ChartAreas(0).AxisY.Maximum)
                frm.Btn_Scope_Graph_Scl_Dwn.PerformClick()
                Assert.Equal(1024.0, frm.ScopeChart.ChartAreas(0).AxisY.Maximum)
                frm.Btn_THD_Graph_Scl_Up.PerformClick()
                frm.Btn_THD_Graph_Scl_Up.PerformClick()
                Assert.Equal(20.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                frm.Btn_THD_Graph_Scl_Dwn.PerformClick()
                Assert.Equal(10.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutBox_ExitClosesTheWindow()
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
                Assert.False(MBVariable.AllLoopEnable)
                frm.PollingTimer.Stop()
                MBVariable.AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolsMenu_RefusesAWrongPassword()
        Run({},
            Sub(frm)
                Answering("wrong", Sub() frm.DisableTlStrpMnItm.PerformClick())
                Assert.False(frm.DisableTlStrpMnItm.Checked)
                Assert.False(frm.CnfgModeEnable)
                Answering("wrong", Sub() frm.EnableTlStrpMnItm.PerformClick())
                Assert.False(frm.EnableTlStrpMnItm.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Language_IsReadFromTheDevice_AndWrittenToAFile()
        Run({},
            Sub(frm)
                Press(frm.ReadLanguageToolStripMenuItem)
                Dim lng As String = DialogFile("d102_" & Guid.NewGuid().ToString("N") & ".lang")
                Press(frm.WriteLngToFileToolStripMenuItem, lng)
                Assert.True(File.Exists(lng))
                File.Delete(lng)
            End Sub)
    End Sub

    <Fact>
    Public Sub SenderCurve_LogoAndLanguageDialogs_OpenFromTheWindow()
        Run({},
            Sub(frm)
                Dim shown As New List(Of String)
                Dim close As New Timer With {.Interval = 300}
                AddHandler close.Tick, Sub()
                                           For Each dlg As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
                                               shown.Add(dlg.GetType().Name)
                                               dlg.Close()
                                           Next
                                       End Sub
                close.Start()
                frm.Btn_GrphEdit_Snd1.PerformClick()
                frm.UploadLogoToolStripMenuItem.PerformClick()
                frm.LanguageToolStripMenuItem.PerformClick()
                close.Stop()
                Assert.Equal({"SenderChart_Glb", "frmLogo", "LanguageForm"}, shown.Distinct())
            End Sub)
    End Sub

End Class
