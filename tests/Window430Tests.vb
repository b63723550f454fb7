Imports System.IO
Imports D9001D
Imports DK_MultiControls
Imports Xunit

' frmGlobalMain_430's jobs, run against the device stand-in (type code 54320; the window
' reads its device id from register 21830) and offline from a .prm file it saved itself; its
' configuration page comes from DeviceFiles/DK430.xml.
<Collection("Program")>
Public Class Window430Tests

    Private Shared Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_430))
        RunOn(Of frmGlobalMain_430)(54320, {"21830=54320"}.Concat(values).ToArray(), Sub(frm)
                                                                                      frm.Main_TabLeft.SelectedIndex = 0
                                                                                      job(frm)
                                                                                  End Sub)
    End Sub

    ' The window's buttons sit on tab pages: a user opens the pages first, then clicks.
    Private Shared Sub Click(ByVal b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.PerformClick()
    End Sub

    Private Shared Function Parameter(Of T As Control)(ByVal frm As frmGlobalMain_430, ByVal name As String) As T
        Return Find(Of T)(frm.Pnl_Main, name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsChannelsAndAlarms_TheTreeSwitchesPages()
        ' V1 230.1 V, channel 1 current 1.23 A, channel 1 Pi 123.4 kWh, event alarm bit 0.
        Run({"20480=2301", "20492=123", "12288=1234", "22351=1"},
            Sub(frm)
                ' The measurements, channel values and alarms are read in the same tick of the timer.
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = (230.1).ToString("0.0") & " V")
                Assert.Equal((230.1).ToString("0.0") & " V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal((1.23).ToString("0.00") & " A", frm.Lbl_Chn1_I_Val.Text)
                Assert.Equal((123.4).ToString("0.0") & " kWh", frm.Lbl_Chn1_Pi01_Val.Text)
                Assert.StartsWith("High Voltage", frm.Lbl_Alarm_Val_Alarm.Text)
                Dim scope As TreeNode = frm.TrVw_Scada.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Scope")
                frm.TrVw_Scada.SelectedNode = scope
                Assert.Same(frm.TabPg_Scope, frm.Tab_Scada.SelectedTab)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_AChannelOfVoltageTypeThreeShowsV1()
        ' Channel 1's settings byte 354 (word 177) holds voltage type 3, which the list V-1 to V-3
        ' lacks; the poll still fills the channel's voltage.
        Run({"177=3", "20480=2301"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Chn1_V_Val.Text = (230.1).ToString("0.0") & " V")
                Assert.Equal((230.1).ToString("0.0") & " V", frm.Lbl_Chn1_V_Val.Text)
                Assert.Equal("V-1", frm.Lbl_Chn1_V_Cap.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        ' Current ratio word 98, voltage ratio 129, channel 1: settings byte 354 (word 177, &H29 =
        ' analyser 2, Kl type 1, volt type V-2), ratio word 192, alarm word 222.
        Run({"98=20", "129=2", "177=41", "192=150", "222=7"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                Click(frm.Btn_RdFrmDev)
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Dim ct As DK_NumericUpDown = Parameter(Of DK_NumericUpDown)(frm, "NM_Cntrl_CurrTrfRatio")
                Dim ch As DK_ChannelConfigD430 = Parameter(Of DK_ChannelConfigD430)(frm, "CH_Cntrl_Channel1")
                Assert.Equal({20, 2}, {ct.ReadValue, Parameter(Of DK_NumericUpDown)(frm, "NM_Cntrl_VoltTrfRatio").ReadValue})
                Assert.Equal({2, 1, 1, 150, 7}, {ch.ReadAnalyserNo, ch.ReadVoltType, ch.ReadKLType, ch.ReadRatio, ch.ReadChnAlarm})
                ct.ReadValue = 30
                ch.ReadRatio = 99
                ch.ReadVoltType = 2
                Click(frm.Btn_WrToDev)
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({30US, 99US, 42US, 7US}, {Register(98), Register(192), Register(177), Register(222)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("w430_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"98=20"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    Click(frm.Btn_RdFrmDev)
                    Dim ct As DK_NumericUpDown = Parameter(Of DK_NumericUpDown)(frm, "NM_Cntrl_CurrTrfRatio")
                    ct.ReadValue = 9
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(frm.Btn_WrToFile)))
                    Assert.Equal(4106, New FileInfo(prm).Length)
                    ct.ReadValue = 1
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() Click(frm.Btn_RdFrmFile)))
                    Assert.Equal(9, ct.ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Assert.Equal({"Read Ok!"}, Answering(prm, Sub() conn.btn_Return.PerformClick()))
            Dim offline As frmGlobalMain_430 = Application.OpenForms.OfType(Of frmGlobalMain_430)().Single()
            Assert.Equal(9, Parameter(Of DK_NumericUpDown)(offline, "NM_Cntrl_CurrTrfRatio").ReadValue)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim w As New frmGlobalMain_430
            MBVariable.DevTypInfo(0) = &HD430
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            Assert.Equal(0US, MBVariable.DevTypInfo(0))
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonics_ScaledColouredAndTheCheckedChannelsReadFromTheDevice()
        ' Scope channel register 21721 reports channel 0 (V1), its first sample 500; V1's 3rd
        ' harmonic 12.5 % (THD block of V1 from 21073).
        Run({"21722=500", "21074=125"},
            Sub(frm)
                For i As Integer = 1 To 7
                    Click(frm.Btn_Scope_Scl_Down)
                Next
                Click(frm.Btn_Scope_Scl_Up)
                Assert.Equal(2048.0, frm.Chart1.ChartAreas(0).AxisY.Maximum)
                Click(frm.Btn_THD_Scl_Down)
                Click(frm.Btn_THD_Scl_Up)
                Assert.Equal(200.0, frm.Chart_THD.ChartAreas(0).AxisY.Maximum)
                frm.Chart1.Series("I30").Color = Color.Red
                Answering("", Sub() Click(frm.Btn_SelectColor35))
                Assert.Equal(frm.Btn_SelectColor35.BackColor, frm.Chart1.Series("I30").Color)
                Assert.NotEqual(Color.Red, frm.Chart1.Series("I30").Color)
                frm.Tab_Scada.SelectedTab = frm.TabPg_Scope
                frm.Chk_Harmonics_L1.Checked = True
                WaitUntil(Function() frm.Chart1.Series("V1").Points.Count > 0)
                Assert.Equal(500.0, frm.Chart1.Series("V1").Points(0).YValues(0))
                frm.Tab_Scada.SelectedTab = frm.TabPg_Harmonics
                frm.Chk_THD_V1.Checked = True
                WaitUntil(Function() frm.Chart_THD.Series("V1").Points.Count > 0)
                Assert.Equal(12.5, frm.Chart_THD.Series("V1").Points(1).YValues(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOverUsbOnlyNotOverTcpIp()
        Run({},
            Sub(frm)
                Assert.Equal("Device ID: D430 - HW Ver: 0.0 - SW Ver: 0.0", frm.TlStrpLbl1_DeviceID.Text)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                Assert.True(frm.Btn_RdFrmDev.Enabled)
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
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub DataLog_ReadFromTheDeviceAndSavedToACsvFile()
        ' The log pointer (register 21842) stands at 2: records 1, 2 and 1753 to 2000 are read, every
        ' one of the stand-in's holding event 1 with V1 230.1 V (record word 6; voltage ratio 1,
        ' word 129).
        Dim csv As String = DialogFile("w430_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"21842=2", "4098=1", "4102=2301", "129=1"},
                Sub(frm)
                    Click(frm.Btn_ReadDataLogFromDevice)
                    WaitUntil(Function() frm.Dgv_DataLog.Rows.Count > 0)
                    WaitUntil(Function() frm.Dgv_DataLog.Rows.Count > 0)
                    Assert.Equal(250, frm.Dgv_DataLog.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Assert.Equal("Part No: 250", frm.TlStrp_ReadState.Text)
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub()
                                                                    Click(frm.Btn_WriteDataLogToFile)
                                                                    WaitUntil(Function() File.Exists(csv))
                                                                End Sub))
                    Assert.Contains("""Alarm"";""Line Not 3 Phase"";""V1 :" & (230.1).ToString(), File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub DataLog_ThePowerAtAnActiveRatioOf20000KeepsItsScale()
        ' Current ratio word 98 (x 5) 40000 and voltage ratio 1 give the active ratio 20000; a record's
        ' total P (word 16) of 100 is then 2000000 tens of watts, 20000 kW.
        Run({"21842=2", "98=40000", "129=1", "4112=100"},
            Sub(frm)
                Click(frm.Btn_ReadDataLogFromDevice)
                WaitUntil(Function() frm.Dgv_DataLog.Rows.Count > 0)
                WaitUntil(Function() frm.Dgv_DataLog.Rows.Count > 0)
                Assert.Equal("20000", frm.Dgv_DataLog.Rows(0).Cells(8).Value)
            End Sub)
    End Sub

End Class
