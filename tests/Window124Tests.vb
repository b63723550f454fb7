Imports System.IO
Imports System.Reflection
Imports D9001D
Imports Xunit

' frmGlobalMain_124's jobs, run against the device stand-in (type code 53540; the window
' reads its device id from register 23378) and offline from a .prm file it saved itself.
<Collection("Program")>
Public Class Window124Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_124))
        ' The window opens on the page it was left on (a setting); the tests start on the Scada page.
        RunOn(Of frmGlobalMain_124)(53540, {"23378=53540"}.Concat(values).ToArray(), Sub(frm)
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

    Private Shared Function Parameter(Of T As Control)(ByVal frm As frmGlobalMain_124, ByVal name As String) As T
        Return Find(Of T)(frm.Pnl_Main, name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsAlarmsAndCounters_TheTreeSwitchesPages()
        Run({"20480=2301", "20492=123", "23324=5", "12288=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal((12.3).ToString("0.0") & "A", frm.Lbl_Mains_Val_A_I1.Text)
                Assert.Equal("Line Not 3 Phase" & vbNewLine & "L123 --> L231" & vbNewLine, frm.Lbl_Alarm_Val_Alarm.Text)
                Assert.Equal((123.4).ToString(), frm.UsrCnt_kWhImp_1.CounterValue)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(5)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        ' Target cos 1 is stored with its offset: 250 stands for 0.850.
        Run({"0=250", "139=5"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.TrVw_Configuration.SelectedNode = frm.TrVw_Configuration.Nodes(0).Nodes(0)
                Click(frm.Btn_RdFrmDev)
                Dim ct As DK_MultiControls.DK_NumericUpDown = Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NM_Cntrl_CurrTrfRatio")
                Assert.Equal(5, ct.ReadValue)
                Assert.Equal(850, Parameter(Of DK_MultiControls.DK_ComboControl)(frm, "CC_Cntrl_TargetCos1").ReadValue)
                ct.ReadValue = 7
                Click(frm.Btn_WrToDev)
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({7US, 250US}, {Register(139), Register(0)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationPage_TestScreenButtonsWriteTheirCommands()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NM_Cntrl_TestScreenCommandAddr").ReadValue = 300
                Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NM_Cntrl_TestScreenCommandData").ReadValue = 77
                Click(Parameter(Of Button)(frm, "Btn_Cntrl_TestScreenSendComm"))
                Click(Parameter(Of Button)(frm, "Btn_Cntrl_TestScreenAllOpen"))
                Assert.Equal({77US, &HAAAAUS, 0US}, {Register(300), Register(&H4053), Register(&H4054)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("w124_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"139=5"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    Click(frm.Btn_RdFrmDev)
                    Dim ct As DK_MultiControls.DK_NumericUpDown = Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NM_Cntrl_CurrTrfRatio")
                    ct.ReadValue = 9
                    Click(frm.Btn_WrToDev)
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(frm.Btn_WrToFile)))
                    Assert.Equal(4106, New FileInfo(prm).Length)
                    ct.ReadValue = 1
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() Click(frm.Btn_RdFrmFile)))
                    Assert.Equal(9, ct.ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_124 = Application.OpenForms.OfType(Of frmGlobalMain_124)().Single()
            Assert.Equal(9, Parameter(Of DK_MultiControls.DK_NumericUpDown)(offline, "NM_Cntrl_CurrTrfRatio").ReadValue)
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
            Dim w As New frmGlobalMain_124
            MBVariable.DevTypInfo(0) = 53540
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = frmGlobalMain_124.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            Assert.Equal(0US, MBVariable.DevTypInfo(0))
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        ' Every slot of the stand-in holds a record of event 1 (alarm "Line Not 3 Phase").
        Dim csv As String = DialogFile("w124_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"4098=1", "4102=2310"},
                Sub(frm)
                    Click(frm.Btn_ReadEventLogFromDevice)
                    WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                    Assert.Equal(250, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub()
                                                                    Click(frm.Btn_WriteEventsToFile)
                                                                    WaitUntil(Function() File.Exists(csv))
                                                                End Sub))
                    Assert.Contains("""Alarm"";""Line Not 3 Phase""", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_SetAValueAndResetTheMinimumsAndMaximums()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                Assert.Equal({"Counter Value Succesfully Updated"}, Answering("1234", Sub() Click(frm.Btn_Counters_kWImp1_Set)))
                Assert.Equal({12340US, &HAAAAUS}, {Register(&H1000), Register(&H4008)})
                Answering("", Sub() Click(frm.Btn_Reset_MinCounters))
                Assert.Equal(106US, Register(16387))
                Answering("", Sub() Click(frm.Btn_Reset_MaxCounters))
                Assert.Equal(121US, Register(16387))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ANonNumericValueIsRefusedAndNothingWritten()
        Run({},
            Sub(frm)
                Assert.Equal({"Non Numeric Value Typed"}, Answering("abc", Sub() Click(frm.Btn_Counters_kWExp2_Set)))
                Assert.Equal({0US, 0US}, {Register(&H1000), Register(16398)})
            End Sub)
    End Sub

    ' Imported kWh 1 at the signed 32-bit limit (&H80000000 = 2147483648 tenths) is an energy, not a
    ' negative number; the other counters of the read are shown as well.
    <Fact>
    Public Sub Counters_AnImportAtTheSigned32BitLimitIsShownAsItIs()
        Run({"12289=32768", "12290=55"},
            Sub(frm)
                WaitUntil(Function() frm.UsrCnt_kWhExp_1.CounterValue = (5.5).ToString())
                Assert.Equal((214748364.8).ToString(), frm.UsrCnt_kWhImp_1.CounterValue)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AValueTooLargeForTheCounterIsReportedAndNothingWritten()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                Assert.Equal({"Counter Value Update Failed"}, Answering("429496730", Sub() Click(frm.Btn_Counters_kWImp1_Set)))
                Assert.Equal({0US, 0US}, {Register(&H1000), Register(&H4008)})
            End Sub)
    End Sub

    ' A negative reading in two's complement: total cos &HFC18 is -1000 thousandths.
    <Fact>
    Public Sub Monitoring_ANegativeReadingIsShownExactly()
        Run({"20527=64536"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_Pf_Tot.Text.StartsWith("-"))
                Assert.Equal((-1.0).ToString() & " ", frm.Lbl_Mains_Val_Pf_Tot.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonics_ScaledColouredAndTheCheckedChannelsReadFromTheDevice()
        Run({"20611=500", "20594=125"},
            Sub(frm)
                For i As Integer = 1 To 7
                    Click(frm.Btn_Scope_Scl_Down)
                Next
                Click(frm.Btn_Scope_Scl_Up)
                Assert.Equal(2048.0, frm.Chart1.ChartAreas(0).AxisY.Maximum)
                Click(frm.Btn_THD_Scl_Up)
                Assert.Equal(200.0, frm.Chart_THD.ChartAreas(0).AxisY.Maximum)
                Answering("", Sub() Click(frm.Btn_SelectColor))
                Assert.Equal(frm.Btn_SelectColor.BackColor, frm.Chart1.Series("V1").Color)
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
                Assert.Equal("Device ID: D124 - HW Ver: 0.0 - SW Ver: 0.0", frm.TlStrpLbl1_DeviceID.Text)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguageMenu_ListsTheLanguagesAndAsksForAChoice()
        Run({},
            Sub(frm)
                Dim languages As String() = Nothing
                Dim said As New List(Of String)
                Dim answer As New Timer With {.Interval = 300}
                AddHandler answer.Tick, Sub()
                                            For Each f As LanguageForm In Application.OpenForms.OfType(Of LanguageForm)().Where(Function(x) x.Visible).ToList()
                                                answer.Stop()
                                                languages = f.cmbBx_LngSelect.Items.Cast(Of String)().ToArray()
                                                said = MessagesDuring(Sub() f.Button1.PerformClick())
                                                f.Close()
                                            Next
                                        End Sub
                answer.Start()
                frm.LanguageToolStripMenuItem.PerformClick()
                Assert.Contains("ENGLISH", languages)
                Assert.Single(said)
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
    Public Sub EventLog_WriteEventsToFile_ClickedWhileThePollWaitsForTheDevice_SavesTheFile()
        ' A user's click is often taken inside the scada timer's pass, while the poll waits for the device.
        Dim csv As String = DialogFile("w124_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"4098=1"},
                Sub(frm)
                    Click(frm.Btn_ReadEventLogFromDevice)
                    WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                    ' The poll writes the voltage back inside the timer's pass: the click comes then.
                    Dim clicked As Boolean = False
                    frm.Lbl_Mains_Val_V_V1N.Text = ""
                    AddHandler frm.Lbl_Mains_Val_V_V1N.TextChanged, Sub()
                                                                        If clicked Then Return
                                                                        clicked = True
                                                                        Click(frm.Btn_WriteEventsToFile)
                                                                    End Sub
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub() WaitUntil(Function() File.Exists(csv))))
                    Assert.Contains("""Alarm"";""Line Not 3 Phase""", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

End Class
