Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_410's jobs, run against the device stand-in (type code 54288) and offline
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

    ' A button is pressed as a user does: the tab pages it sits on are opened first.
    Private Shared Sub Click(ByVal b As Button)
        Show(b)
        b.PerformClick()
    End Sub

    ' Opens the tab pages a control sits on.
    Private Shared Sub Show(ByVal c As Control)
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
    End Sub

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesMeasurementsAndTheTreeSwitchesPages()
        Run({"20480=2301", "20492=123", "69=200"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0      ' the window opens on the page last chosen
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("0.1A", frm.Lbl_Mains_Val_A_I1.Text)       ' the current ratio 200 (bytes 74-75) read first
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(5)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_APhaseExportingPowerShowsANegativeReading()
        Run({"20502=64536", "20503=65535"},       ' phase 1 active power -1000 (low word first)
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                WaitUntil(Function() frm.Lbl_Mains_Val_kW_V1.Text = "-10kW")
                Assert.Equal("-10kW", frm.Lbl_Mains_Val_kW_V1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_PowerOfTheLargestRatioBandIsShownInMW()
        Run({"69=5000", "70=500", "20502=24910", "20503=188"},    ' ratios 5000 and 500; phase 1 active power 12345678
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                WaitUntil(Function() frm.Lbl_Mains_Val_kW_V1.Text.EndsWith("MW"))
                Assert.Equal("123MW", frm.Lbl_Mains_Val_kW_V1.Text)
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

    ' Current ratio 40000 and voltage ratio 60000, both within the device file's 0-65535: their
    ' product passes an Integer's range.
    <Fact>
    Public Sub Configuration_TheLargestRatiosAreReadAndLeaveTheWindowUsable()
        Run({"69=40000", "70=60000"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal(40000, Ratio(frm).ReadValue)
                Assert.True(frm.Main_TabLeft.Enabled)
            End Sub)
    End Sub

    ' Analog output 22 (bytes 22-31, registers 43-47): function code 0, the only one of its list, maximum 400.
    <Fact>
    Public Sub Configuration_AnAnalogOutputOfFunctionCode0IsRead()
        Run({"46=400"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal(400D, Find(Of DK_MultiControls.DK_AnalogOutputs_DK410)(frm, "OC_Cntrl_Output22").GetSetMaxValue)
            End Sub)
    End Sub

    ' Input 1 on "User Functions 8": its text goes to the eighth 22-byte slot from byte 78, register 32 + 232 / 2.
    <Fact>
    Public Sub Configuration_TheEighthUserFunctionsTextIsWritten()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Dim input As DK_MultiControls.DK_InputController410 = Find(Of DK_MultiControls.DK_InputController410)(frm, "IC_Cntrl_Input1")
                input.ReadParamterConfigValue = 7
                input.GetUserString = "Pump".ToCharArray()
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal(CUShort(AscW("P"c) + AscW("u"c) * 256), Register(148))
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ItsRtcButtonSetsTheDeviceClock()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                Dim rtc As Button = Find(Of Button)(frm, "Btn_Cntrl_SET_RTC")
                frm.Btn_RdFrmDev.PerformClick()
                Assert.True(rtc.Enabled)
                Click(rtc)
                Assert.Equal(CUShort(Date.Now.Year), Register(&H2000))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainAndOffline()
        Dim prm As String = DialogFile("w410_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"69=50"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    frm.Btn_RdFrmDev.PerformClick()
                    Assert.Equal("Write OK!", String.Join("|", Answering(prm, Sub() frm.Btn_WrToFile.PerformClick())))
                    Ratio(frm).ReadValue = 1
                    Assert.Equal("Read OK!", String.Join("|", Answering(prm, Sub() frm.Btn_RdFrmFile.PerformClick())))
                    Assert.Equal(50, Ratio(frm).ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Pump(500)
            Dim offline As frmGlobalMain_410 = Application.OpenForms.OfType(Of frmGlobalMain_410)().Single()
            offline.Main_TabLeft.SelectedIndex = 1
            Answering(prm, Sub() offline.Btn_RdFrmFile.PerformClick())
            Assert.Equal(50, Ratio(offline).ReadValue)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_OfAnotherDeviceIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim frm As New frmGlobalMain_410
            MBVariable.DevTypInfo(0) = &HD411
            Assert.True(frm.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim loaded As Boolean = True
            Assert.Equal("File is wrong or corrupt!", MessagesDuring(Sub() loaded = frm.PrmtrsLoadToPrm(prm, New Byte(4095) {})).Single())
            Assert.False(loaded)
            frm.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_OfAnotherDeviceLeavesTheBufferAsItWas()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim frm As New frmGlobalMain_410
            MBVariable.DevTypInfo(0) = &HD411
            Assert.True(frm.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim buf As Byte() = Enumerable.Repeat(CByte(7), 4096).ToArray()
            MessagesDuring(Sub() frm.PrmtrsLoadToPrm(prm, buf))
            Assert.True(buf.All(Function(b) b = 7))
            frm.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToAFile()
        Dim csv As String = DialogFile("w410_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"21159=1", "4098=36"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 0
                    Click(frm.Btn_ReadEventLogFromDevice)
                    Assert.Equal(35, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Answering(csv, Sub()
                                       Click(frm.Btn_WriteEventsToFile)
                                       WaitUntil(Function() File.Exists(csv) AndAlso File.ReadAllText(csv).Contains("Periodic"))
                                   End Sub)
                    Assert.Contains("Periodic", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub DataLog_ReadFromTheDeviceAndSavedToAFile()
        Dim csv As String = DialogFile("w410log_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            ' Software 2.3 reads the flash's 16384 records, each a Periodic record (event code 36) here; 16383 are listed.
            ' The event log's 35 slots are read before and after it: each grid keeps its own records.
            Run({"21158=1", "21159=1", "4098=36"},
                Sub(frm)
                    ' The window may open on the configuration page (the page last chosen): back on the
                    ' scada page its first poll reads the configuration, which enables the button.
                    frm.Main_TabLeft.SelectedIndex = 0
                    WaitUntil(Function() frm.Btn_ReadDataLogFromDevice.Enabled)
                    frm.Tmr_Scada.Stop()   ' a poll still waiting for its answer would take the read's first request
                    Pump(1000)
                    Click(frm.Btn_ReadEventLogFromDevice)
                    Click(frm.Btn_ReadDataLogFromDevice)
                    Assert.Equal("Log Read Finished", frm.TlStrp_ReadState.Text)
                    Show(frm.Dgv_Events)
                    Assert.Equal(35, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Click(frm.Btn_ReadEventLogFromDevice)
                    Show(frm.Dgv_DataLog)
                    Assert.Equal(16383, frm.Dgv_DataLog.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Answering(csv, Sub()
                                       Click(frm.Btn_WriteDataLogToFile)
                                       WaitUntil(Function() File.Exists(csv) AndAlso File.ReadAllText(csv).Contains("Periodic"))
                                   End Sub)
                    Assert.Contains("Periodic", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_SetAValueAndResetTheMinimumsAndMaximums()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()   ' its polls would otherwise run inside the entry's and confirmation's message loops
                Pump(1000)
                Assert.Equal("Counter Value Succesfully Updated", String.Join("|", Answering("1234", Sub() Click(frm.Btn_Counters_kWImp1_Set))))
                Assert.Equal({12340US, 43690US}, {Register(4096), Register(16392)})
                Assert.Equal("All Counters Succesfully Reset", Answering("", Sub() Click(frm.Btn_Reset_MaxCounters)).Last())
                Assert.Equal(121US, Register(16387))
                Answering("", Sub() Click(frm.Btn_Reset_MinCounters))
                Assert.Equal(106US, Register(16387))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AValuePast32BitsIsReportedAsFailed()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0      ' the window opens on the page last chosen
                frm.Tmr_Scada.Stop()
                Pump(1000)
                ' 500000000 times the multiplier 10 does not fit in 32 bits
                Assert.Equal("Counter Value Update Failed", String.Join("|", Answering("500000000", Sub() Click(frm.Btn_Counters_kWImp1_Set))))
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_IsNotOffered()
        Run({},
            Sub(frm)
                Assert.False(frm.UploadLogoToolStripMenuItem.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonics_ScaledColouredAndTheCheckedChannelDrawnFromTheDevice()
        Run({"20581=500"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                For i As Integer = 1 To 7
                    Click(frm.Btn_Scope_Scl_Down)
                Next
                Click(frm.Btn_Scope_Scl_Up)
                Assert.Equal(2048.0, frm.Chart1.ChartAreas(0).AxisY.Maximum)
                frm.Tab_Scada.SelectedIndex = frm.Tab_Scada.TabPages.IndexOfKey("TabPg_Scope")
                frm.Chk_Harmonics_L1.Checked = True
                WaitUntil(Function() frm.Chart1.Series("V1").Points.Count > 0)
                Assert.NotEqual(0, frm.Chart1.Series("V1").Points.Count)
                Answering("", Sub() Click(frm.Btn_SelectColor))     ' the colour dialog's OK with its colour, black
                Assert.Equal({Color.Black, Color.Black}, {frm.Chart1.Series("V1").Color, frm.Btn_SelectColor.BackColor})
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOverUsbOnlyNotOverTcpIp()
        Run({},
            Sub(frm)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutWindow()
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
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindow()
        Run({},
            Sub(frm)
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

End Class
