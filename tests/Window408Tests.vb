Imports System.IO
Imports D9001D
Imports DK_MultiControls
Imports Xunit

' frmGlobalMain_408's jobs, run against the device stand-in (type code 54280). The
' window's own device-ID register (21194) names the device D408; the ratios are registers 101 and 102.
<Collection("Program")>
Public Class Window408Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_408))
        RunOn(54280, {"21194=54280", "101=5", "102=10"}.Concat(values).ToArray(), job)
    End Sub

    Private Shared Function Ratio(ByVal frm As Form) As DK_ComboControl
        Return Find(Of DK_ComboControl)(frm, "CBK_Cntrl_CurrentTrf.Ratio")
    End Function

    ' Opens the Scada view (the window remembers the last left page) and the tab pages a control sits on.
    Private Shared Sub Show(ByVal item As Control)
        CType(item.FindForm(), frmGlobalMain_408).Main_TabLeft.SelectedIndex = 0
        Dim c As Control = item
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Pump(300)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsAndAlarms_TheTreeSwitchesPages()
        Run({"20480=2301", "20492=1234", "20530=5000", "21682=1", "21681=1"},
            Sub(frm)
                Show(frm.Lbl_Mains_Val_V_V1N)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("1.234A", frm.Lbl_Mains_Val_A_I1.Text)
                Assert.Equal("50.00Hz", frm.Lbl_Mains_Val_Hz_NA.Text)
                Assert.Equal("High Voltage" & vbCrLf, frm.Lbl_Alarm_Val_Alarm.Text)
                Assert.Equal("High Ground Current" & vbCrLf, frm.Lbl_Alarm_Val_Wrn.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(5)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_NegativeReactivePowerAndPowerFactorAreShownSigned()
        ' Reactive power -10 (two registers), power factor -0.950 (one register).
        Run({"20510=65526", "20511=65535", "20526=64586", "20530=5000"},
            Sub(frm)
                Show(frm.Lbl_Mains_Val_V_V1N)
                WaitUntil(Function() frm.Lbl_Mains_Val_Hz_NA.Text = "50.00Hz")
                Assert.Equal("-0.1kVAr", frm.Lbl_Mains_Val_kVAr_V1.Text)
                Assert.Equal("-0.950 ", frm.Lbl_Mains_Val_Pf_V1.Text)
                Assert.Equal("50.00Hz", frm.Lbl_Mains_Val_Hz_NA.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ZeroPowerAtAPowerRatioOf150_IsShown()
        ' Current ratio 50 and voltage ratio 30 give a power ratio of 150: powers are shown in whole kW.
        RunOn(54280, {"21194=54280", "101=50", "102=30", "20530=5000"},
            Sub(frm As frmGlobalMain_408)
                Show(frm.Lbl_Mains_Val_V_V1N)
                WaitUntil(Function() frm.Lbl_Mains_Val_Hz_NA.Text = "50.00Hz")
                Assert.Equal("0kW", frm.Lbl_Mains_Val_kW_V1.Text)
                Assert.Equal("50.00Hz", frm.Lbl_Mains_Val_Hz_NA.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal(5, Ratio(frm).ReadValue)
                Assert.Equal(10, Find(Of DK_ComboControl)(frm, "CBK_Cntrl_VoltageTrf.Ratio").ReadValue)
                Ratio(frm).ReadValue = 7
                Find(Of DK_MaskedBoxControl)(frm, "MK_Cntrl_Text8").ReadValue = "AB"
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal(7US, Register(101))
                Assert.Equal(&H4241US, Register(36))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainAndOffline()
        Dim file As String = DialogFile("w408_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54280, port, ValuesFile("21194=54280", "101=5"))
        Try
            Dim frm As frmGlobalMain_408 = Connect(Of frmGlobalMain_408)(port, conn)
            frm.Main_TabLeft.SelectedIndex = 1
            frm.Btn_RdFrmDev.PerformClick()
            Assert.Equal({"Write OK!"}, Answering(file, Sub() frm.Btn_WrToFile.PerformClick()))
            Assert.Equal(4106, New FileInfo(file).Length)
            Ratio(frm).ReadValue = 9
            Assert.Equal({"Read OK!"}, Answering(file, Sub() frm.Btn_RdFrmFile.PerformClick()))
            Assert.Equal(5, Ratio(frm).ReadValue)
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of frmGlobalMain_408)().Single()
            frm.Main_TabLeft.SelectedIndex = 1
            Assert.Equal({"Read OK!"}, Answering(file, Sub() frm.Btn_RdFrmFile.PerformClick()))
            Assert.Equal(5, Ratio(frm).ReadValue)
            Assert.True(frm.Btn_WrToFile.Enabled)
        Finally
            ' Closing the offline window shows the connection window again, which opens the window once more.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_OfAnotherDeviceOrWithAWrongChecksumIsRefused()
        Dim file As String = Path.GetTempFileName()
        Dim frm As New frmGlobalMain_408
        Try
            MBVariable.DevTypInfo(0) = &HD408
            Assert.True(frm.PrmtrsSaveToPrm(file, MBVariable.MBWrRegBuf))
            Assert.True(frm.PrmtrsLoadToPrm(file, New Byte(4095) {}))
            Dim bytes() As Byte = IO.File.ReadAllBytes(file)
            bytes(100) = CByte(bytes(100) Xor 1)
            IO.File.WriteAllBytes(file, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = frm.PrmtrsLoadToPrm(file, New Byte(4095) {})))
            Assert.False(loaded)
            MBVariable.DevTypInfo(0) = &HD410
            Assert.True(frm.PrmtrsSaveToPrm(file, MBVariable.MBWrRegBuf))
            Assert.Single(MessagesDuring(Sub() loaded = frm.PrmtrsLoadToPrm(file, New Byte(4095) {})))
            Assert.False(loaded)
        Finally
            frm.Dispose()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim file As String = DialogFile("w408_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Every slot the stand-in serves holds a Reset record (event code 34).
        Run({"20839=3", "4098=34"},
            Sub(frm)
                Show(frm.Btn_ReadEventLogFromDevice)
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                Assert.Equal(250, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                Assert.Equal("Reset", frm.Dgv_Events.Rows(0).Cells(2).Value)
                Dim said As List(Of String) = Answering(file, Sub()
                                                                   frm.Btn_WriteEventsToFile.PerformClick()
                                                                   WaitUntil(Function() IO.File.Exists(file) AndAlso frm.Btn_WriteEventsToFile.Enabled)
                                                               End Sub)
                Assert.Equal({"Write OK!"}, said)
                Assert.Contains("Reset", IO.File.ReadAllText(file))
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub DataLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim file As String = DialogFile("w408log_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Every block the stand-in serves holds a Reset record (event code 34); it reads all 16385 blocks.
        ' The event log is read before and after it: each grid keeps its own records.
        Run({"20839=3", "20838=3", "4098=34"},
            Sub(frm)
                Show(frm.Btn_ReadEventLogFromDevice)
                WaitUntil(Function() frm.Btn_ReadDataLogFromDevice.Enabled)   ' off while the connect reads run
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                Show(frm.Btn_ReadDataLogFromDevice)
                frm.Btn_ReadDataLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Log Read Finished")
                Show(frm.Btn_ReadEventLogFromDevice)
                Assert.Equal(250, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                Show(frm.Btn_ReadDataLogFromDevice)
                Assert.Equal(16385, frm.Dgv_DataLog.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                Dim said As List(Of String) = Answering(file, Sub()
                                                                   frm.Btn_WriteDataLogToFile.PerformClick()
                                                                   WaitUntil(Function() IO.File.Exists(file) AndAlso frm.Btn_WriteDataLogToFile.Enabled)
                                                               End Sub)
                Assert.Equal({"Write OK!"}, said)
                Assert.Contains("Reset", IO.File.ReadAllText(file))
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub Counters_SetAValue_ResetTheMinimumAndMaximum()
        Run({},
            Sub(frm)
                Show(frm.Btn_Counters_kWImp1_Set)
                ' Stopped once the scada page is shown (showing it from another page starts the timer): its polls
                ' would otherwise run inside the confirmations' message loops.
                frm.Tmr_Scada.Stop()
                Assert.Equal({"Counter Value Succesfully Updated"}, Answering("1234", Sub() frm.Btn_Counters_kWImp1_Set.PerformClick()))
                Assert.Equal({12340US, 0US, 43690US}, {Register(4096), Register(4097), Register(&H4008)})
                Show(frm.Btn_Reset_MinCounters)
                Assert.Equal({"This Action will reset Minimum values, Are you sure?", "All Counters Succesfully Reset"},
                             Answering(Nothing, Sub() frm.Btn_Reset_MinCounters.PerformClick()))
                Assert.Equal(106US, Register(&H4003))
                Show(frm.Btn_Reset_MaxCounters)
                Assert.Equal({"This Action will reset Maximum values, Are you sure?", "All Counters Succesfully Reset"},
                             Answering(Nothing, Sub() frm.Btn_Reset_MaxCounters.PerformClick()))
                Assert.Equal(121US, Register(&H4003))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ANonNumericValueIsRefusedAndNothingWritten()
        Run({},
            Sub(frm)
                Show(frm.Btn_Counters_kVArCap2_Set)
                Assert.Equal({"Non Numeric Value Typed"}, Answering("abc", Sub() frm.Btn_Counters_kVArCap2_Set.PerformClick()))
                Assert.Equal(0US, Register(&H4010))
            End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonics_ReadTheChannelScaleAndColour()
        ' Scope channel 0 (V1) with its first samples, THD of V1 with its first harmonic.
        Run({"21047=0", "21048=100", "21049=65535", "20547=55"},
            Sub(frm)
                Show(frm.Btn_Scope_Scl_Up)
                frm.Chk_Harmonics_L1.Checked = True
                frm.Chk_THD_V1.Checked = True
                WaitUntil(Function() frm.Chart1.Series("V1").Points.Count = 101 AndAlso frm.Chart_THD.Series("V1").Points.Count = 48)
                Assert.Equal({100.0, -1.0}, frm.Chart1.Series("V1").Points.Take(2).Select(Function(p) p.YValues(0)).ToArray())
                Assert.Equal(5.5, frm.Chart_THD.Series("V1").Points(0).YValues(0))
                frm.Btn_Scope_Scl_Up.PerformClick()
                Assert.Equal(2048.0, frm.Chart1.ChartAreas(0).AxisY.Maximum)
                frm.Btn_Scope_Scl_Down.PerformClick()
                Assert.Equal(-1024.0, frm.Chart1.ChartAreas(0).AxisY.Minimum)
                frm.Btn_SelectColor.BackColor = Color.White
                Answering(Nothing, Sub() frm.Btn_SelectColor.PerformClick())
                Assert.Equal(frm.Color_Dialog.Color, frm.Btn_SelectColor.BackColor)
                Assert.Equal(frm.Color_Dialog.Color, frm.Chart1.Series("V1").Color)
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_StaysOffOverTcpAndSendsNothing()
        Run({},
            Sub(frm)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                Answering(Nothing, Sub() frm.BtMdTlStrpMnItm.PerformClick())
                Assert.Equal(0US, Register(16390))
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

End Class
