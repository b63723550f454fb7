Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D300's jobs, run against the device stand-in (type code 54016) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD300Tests

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D300))
        RunOn(Of MainFrm_D300)(54016, values, Sub(frm)
                                                  job(frm)
                                                  WaitUntil(Function() Not (frm.RequestPending AndAlso frm.PollingTimer.Enabled))
                                                  frm.PollingTimer.Stop()
                                              End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        ' Mains L1-N 230.5 V (&H2800, two words), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
        Run({"10240=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                Assert.Equal("230.5", frm.Lbl_Mains_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                Assert.Contains("D300", frm.TlStrpLbl1_DeviceID.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(4)
                Assert.Same(frm.TbPg_DigINScd, frm.TbCntrl_AllViewScd.SelectedTab)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ShowAHighWordFrom8000hUpAsPositive()
        ' Genset runs (&H2978, two words, low word first) with the top bit of its high word set.
        Run({"10617=32768"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "2147483648")
                Assert.Equal("2147483648", frm.Lbl_Cntrs_GensRun_Val.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheLocalInputAndOutputStates()
        ' The scada word of the inputs (&H2885, two bits an input, every input in state 1) and the outputs' word (&H2B9C, outputs 1 and 3 on).
        Run({"10373=21845", "11164=5"},
            Sub(frm)
                WaitUntil(Function() Find(Of Label)(frm, "Lbl_Input_stt_8").Text = "1")
                Assert.Equal({"1", "1", "1", "1", "1", "1", "1", "1"}, Enumerable.Range(1, 8).Select(Function(k) Find(Of Label)(frm, "Lbl_Input_stt_" & k).Text))
                Assert.Equal({"1", "0", "1", "0"}, Enumerable.Range(1, 4).Select(Function(k) Find(Of Label)(frm, "Lbl_Output_stt_" & k).Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                ' An input's name field is open only for its first function.
                frm.CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 1
                Assert.False(frm.Mskd_TxtBx_Cnfg_DigIN03.Enabled)
                frm.CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0
                Assert.True(frm.Mskd_TxtBx_Cnfg_DigIN03.Enabled)
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' The site ID and input 37's name go to the device two letters a register, low byte first (their
    ' first registers at 1282 and 1922); input 37 has no box here, so its name read from the device is written back.
    <Fact>
    Public Sub ASiteIdAndAnInputName_AreWrittenWithBothLettersOfARegister()
        Run(ConfigValues.Concat({"1922=25185"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.MskdTxtBx_Cnfg_SiteId.Text = "ab"
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&H6261US, Register(1282))
                Assert.Equal(&H6261US, Register(1922))
            End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFile_AndOpensItAgainOnlineAndOffline()
        Dim prm As String = DialogFile("D300Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54016, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D300 = Connect(Of MainFrm_D300)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, prm)
            Assert.True(File.Exists(prm))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, prm)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(prm, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D300)().First()
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            File.WriteAllBytes(prm, New Byte(999) {})      ' a file shorter than a parameter file is refused
            Assert.Contains(languageDict("Fileiswrongorcorrupt!"), Press(frm.Btn_RdFrmFile, prm))
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                Dim down As UInt16 = Register(&H2001)
                Press(frm.Btn_Pnl_Run)
                frm.PollingTimer.Stop()
                Assert.NotEqual(0US, down)
                Assert.NotEqual(down, Register(&H2001))
            End Sub)
    End Sub

    <Fact>
    Public Sub AnalogInputPage_ShowsASendersReading()
        ' Sender 1 reads 12.3 (&H2871); the analog input page shows it in its second unit too.
        Run({"10353=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_AnIN_Val2_IN1.Text.StartsWith("12.3"))
                Assert.StartsWith("12.3", frm.Lbl_AnIN_Val2_IN1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        ' The newest record (the last index 1 at &H2BA1 points past slot 0): code &H800 at &HC00.
        Run({"11169=1", "3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Assert.NotEmpty(rows)
                Dim csv As String = DialogFile("d300_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Dim text As String = File.ReadAllText(csv)
                File.Delete(csv)
                Assert.Contains("POWER_ON", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Rst_GenkW, "")
                Press(frm.Btn_SetMainsTotalKWh, "1234")
                ' Run hours that are no number are refused; a number is written at once.
                Assert.Contains(languageDict("CntrsSetClearMsg4"), Press(frm.btn_EngineRunHours_write, "abc"))
                frm.PollingTimer.Stop()
                Assert.Equal(64US, Register(&H2004))
                Assert.Equal(1234US, Register(&HC00))
                Assert.Contains(languageDict("CntrsSetClearMsg1"), Press(frm.btn_EngineRunHours_write, "77"))
                Assert.Equal(77US, Register(&HC00))
            End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOffSwitchTheDaysHours()
        Run({},
            Sub(frm)
                Click(frm.Btn_Schdl_MonAllOn)
                Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                Click(frm.Btn_Schdl_MonAllOff)
                Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub SenderCurveEditor_OpensOnTheSendersTable()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          Dim editor As SenderChart_Glb = Application.OpenForms.OfType(Of SenderChart_Glb)().FirstOrDefault(Function(f) f.Visible)
                                          If editor IsNot Nothing Then
                                              look.Stop()
                                              shown = True
                                              editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                          End If
                                      End Sub
                look.Start()
                WaitUntil(Function() MBVariable.AllEvntEnb)   ' the window takes no clicks while it fills its pages
                Click(frm.Btn_GrphEdit_Snd1)
                look.Stop()
                Assert.True(shown)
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
    Public Sub ScopeAndHarmonicGraphs_ScaleStepsUpAndDown()
        Run({},
            Sub(frm)
                For k As Integer = 1 To 10
                    Click(frm.Btn_Scope_Graph_Scl_Dwn)
                    Click(frm.Btn_THD_Graph_Scl_Dwn)
                Next
                Dim scope As Double = frm.ScopeChart.ChartAreas(0).AxisY.Maximum
                Dim thd As Double = frm.THDChart.ChartAreas(0).AxisY.Maximum
                Click(frm.Btn_Scope_Graph_Scl_Up)
                Click(frm.Btn_THD_Graph_Scl_Up)
                Assert.True(frm.ScopeChart.ChartAreas(0).AxisY.Maximum > scope)
                Assert.True(frm.THDChart.ChartAreas(0).AxisY.Maximum > thd)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                frm.PollingTimer.Stop()
                Assert.Equal(3US, Register(8201))
                Global.My.Settings.UserRelay3 = "Pump"
                Click(frm.lbl_UserOutputs_3)
                Assert.Equal("Pump", frm.lbl_UserOutputs_3.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d300_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)   ' the top left corner is dark
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Run({},
            Sub(frm)
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          Dim logo As frmLogo = Application.OpenForms.OfType(Of frmLogo)().FirstOrDefault(Function(f) f.Visible)
                                          If logo IsNot Nothing Then
                                              look.Stop()
                                              logo.LoadLogoImage(picture)   ' what Open does with the picked file
                                              logo.Btn_Logo_OK.PerformClick()
                                          End If
                                      End Sub
                look.Start()
                frm.UploadLogoToolStripMenuItem.PerformClick()
                look.Stop()
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
                Assert.Equal(CByte(0), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 100))
            End Sub)
    End Sub

    <Fact>
    Public Sub ModeMenu_AWrongPasswordIsRefused_BootModeOnlyOverUsb()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True
        Try
            Run({},
                Sub(frm)
                    Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                    Assert.False(frm.DisableTlStrpMnItm.Checked)
                    Assert.True(frm.EnableTlStrpMnItm.Checked)
                    Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutBox_ExitClosesTheWindow()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          Dim about As AboutFrm = Application.OpenForms.OfType(Of AboutFrm)().FirstOrDefault(Function(f) f.Visible)
                                          If about IsNot Nothing Then
                                              look.Stop()
                                              shown = True
                                              about.Btn_About_OK.PerformClick()
                                          End If
                                      End Sub
                look.Start()
                frm.AboutToolStripMenuItem.PerformClick()
                look.Stop()
                Assert.True(shown)
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.True(frm.IsDisposed)
                frm.PollingTimer.Stop()
                MBVariable.AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub FuelConsumption_IsSetOnTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_SetFuelConsumption, "555")
                frm.PollingTimer.Stop()
                Assert.Equal(555US, Register(&HC00))
                Assert.Equal(&HAAAAUS, Register(&H2019))
            End Sub)
    End Sub

    ' The top bit of the last shutdown alarm word (&H2917) is alarm 256, the table's last name; the poll goes on to the counters.
    <Fact>
    Public Sub LiveMonitoring_ShowsTheLastAlarmOfTheTable_AndTheCounters()
        Run({"10519=32768", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                Assert.Equal("Device Tilt Failure", frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
            End Sub)
    End Sub

End Class
