Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D710's jobs, run against the device stand-in (type code 55056).
<Collection("Program")>
Public Class WindowD710Tests

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D710))
        RunOn(55056, values, job)
    End Sub

    ''' <summary>Clicks a button of a page not shown (PerformClick needs it on screen).</summary>
    Private Shared Sub Click(ByVal btn As Control)
        Assert.True(btn.Enabled)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(btn, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        ' Genset L1-N voltage 230.5 V (&H2806), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Assert.Equal("", Press(frm.Btn_RdFrmDev))
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Assert.Equal("", Press(frm.Btn_WrToDev))
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' A negative clock coefficient stops the module page's copy, and the write says so.
    <Fact>
    Public Sub AModuleValueItsRegisterCantHold_IsReportedOnWrite()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NumUpDwn_Cnfg_RtcCoef.Value = -10
                Dim said As String = Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Contains("GetPageModuleConfig() : ---> ", said)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavesToAPrmFile_OpensItAgainOnlineAndOffline()
        Dim file As String = DialogFile("D710Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(55056, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D710 = Connect(Of MainFrm_D710)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, file)
            Assert.True(IO.File.Exists(file))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Assert.Equal(MainControlModule.languageDict("ReadOK!"), Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            ' A file whose checksum does not fit its words is refused and the page keeps its values.
            Dim bad As String = DialogFile("D710Bad_" & Guid.NewGuid().ToString("N") & ".prm")
            Dim bytes() As Byte = IO.File.ReadAllBytes(file)
            bytes(40) = bytes(40) Xor CByte(1)
            IO.File.WriteAllBytes(bad, bytes)
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Assert.Equal(MainControlModule.languageDict("Fileiswrongorcorrupt!"), Press(frm.Btn_RdFrmFile, bad))
            IO.File.Delete(bad)
            Assert.Equal(3D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D710)().First()
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PanelKey_IsSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                frm.PollingTimer.Stop()
                Assert.Equal(&H400US, Register(8193))
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        ' The first record of each 64-record page the window reads from &HC00: code &H800.
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Dim powerOn As DataGridViewRow = rows.First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                Dim csv As String = DialogFile("d710_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Dim text As String = File.ReadAllText(csv)
                File.Delete(csv)
                Assert.Contains("""" & CStr(powerOn.Cells("DtGrd_Col_EventNo").Value) & """;""POWER_ON"";", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({},
            Sub(frm)
                Answering("", Sub()
                                  Click(frm.Btn_Rst_GenkW)
                                  WaitUntil(Function() Not frm.RequestPending)
                              End Sub)
                Answering("1234", Sub()
                                      Click(frm.Btn_SetMainsTotalKWh)
                                      WaitUntil(Function() Not frm.RequestPending)
                                  End Sub)
                frm.PollingTimer.Stop()
                Assert.Equal(64US, Register(&H2004))
                Assert.Equal(&HAAAAUS, Register(&H2013))
                Assert.Equal(1234US, Register(&HC00))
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
    Public Sub SenderCurve_TheEditorOpensOnThePressedSendersPage()
        Run({},
            Sub(frm)
                Dim page As Integer = -1
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each editor As SenderChart_Glb In Application.OpenForms.OfType(Of SenderChart_Glb)().Where(Function(f) f.Visible).ToList()
                                              page = editor.getSenderPgIdx
                                              editor.Close()
                                          Next
                                      End Sub
                look.Start()
                Click(frm.Btn_GrphEdit_Snd2)
                look.Stop()
                Assert.Equal(1, page)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d710_upload.lang")
        Dim saved As String = DialogFile("d710_saved.lang")
        File.Delete(saved)
        Run({},
            Sub(frm)
                ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum.
                Using w As New BinaryWriter(File.Create(upload))
                    Dim sum As UInteger = 0
                    For i = 0 To 16386
                        Dim word As UShort = If(i < 3, MBVariable.PrmTypInfo(i), CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
                        w.Write(word)
                        sum += word
                    Next
                    w.Write(sum)
                End Using
                ' The language menu lists the program's languages to choose from.
                Dim languages As String() = Nothing
                Dim look As New Timer With {.Interval = 300}
                AddHandler look.Tick, Sub()
                                          For Each f As LanguageForm In Application.OpenForms.OfType(Of LanguageForm)().Where(Function(x) x.Visible).ToList()
                                              languages = f.cmbBx_LngSelect.Items.Cast(Of String)().ToArray()
                                              f.Close()
                                          Next
                                      End Sub
                look.Start()
                frm.LanguageToolStripMenuItem.PerformClick()
                look.Stop()
                Assert.Contains("ENGLISH", languages)
                Press(frm.UploadLanguageToolStripMenuItem, upload)
                Press(frm.ReadLanguageToolStripMenuItem)
                Press(frm.WriteLngToFileToolStripMenuItem, saved)
            End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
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
                Assert.Equal(1024.0, frm.ScopeChart.ChartAreas(0).AxisY.Maximum)
                Assert.Equal(10.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                Click(frm.Btn_Scope_Graph_Scl_Up)
                Click(frm.Btn_THD_Graph_Scl_Up)
                Assert.Equal(-2048.0, frm.ScopeChart.ChartAreas(0).AxisY.Minimum)
                Assert.Equal(20.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserOutput_SwitchesThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_1)
                frm.PollingTimer.Stop()
                Assert.Equal(1US, Register(8201))
                ' Its label shows the name the user gave the output.
                Dim name As String = Global.My.Settings.UserRelay1
                Global.My.Settings.UserRelay1 = "Pump"
                Click(frm.lbl_UserOutputs_1)
                Global.My.Settings.UserRelay1 = name
                Assert.Equal("Pump", frm.lbl_UserOutputs_1.Text)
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
                    Assert.True(Global.My.Settings.UsrSt_PassEnb)
                    Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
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
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                frm.PollingTimer.Stop()
                AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d710_logo.png")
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
    Public Sub EngineRunHours_ANumberIsWritten_OtherTextRefused()
        Run({},
            Sub(frm)
                Assert.Contains(languageDict("CntrsSetClearMsg4"), Press(frm.btn_EngineRunHours_write, "abc"))
                Assert.Contains(languageDict("CntrsSetClearMsg1"), Press(frm.btn_EngineRunHours_write, "77"))
                frm.PollingTimer.Stop()
                Assert.Equal(77US, Register(&HC00))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportPowerFactor_UpAndDownStepTheSlider()
        Run({},
            Sub(frm)
                Dim start As Integer = frm.TrckBr_ExpPowFactor.Value
                Click(frm.Btn_ExpPowFactor_Up)
                Assert.Equal(start + 1, frm.TrckBr_ExpPowFactor.Value)
                Click(frm.Btn_ExpPowFactor_Down)
                Assert.Equal(start, frm.TrckBr_ExpPowFactor.Value)
            End Sub)
    End Sub

    ' Input 1 named PUMP in the device (function 0 at register 642, its name from 1538); the input 1 event record put at
    ' &HC00 (code 0, 17.35.46 on 15.12.2026) reads as that name, and the list is saved to a .csv.
    <Fact>
    Public Sub InputEventRecord_ShowsTheInputsName_AndIsSavedToACsv()
        Run({"128=43690", "640=43690", "1536=43690", "1538=21840", "1539=20557", "11169=1", "3072=0", "3073=35959", "3074=13711"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Press(frm.Btn_Scd_Evnt_Read)
                Assert.Equal("15.12.2026" & vbCrLf & "17.35.46", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_Date").Value)
                Assert.Equal("NO_ALR" & vbCrLf & "PUMP", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_Event").Value)
                Dim csv As String = DialogFile("d710_" & Guid.NewGuid().ToString("N") & ".csv")
                Assert.Equal(languageDict("WriteOK"), Press(frm.Btn_Scd_Evnt_Write, csv))
                Dim text As String = File.ReadAllText(csv)
                File.Delete(csv)
                Assert.Contains("""001"";""NO_ALR PUMP"";""15.12.2026 17.35.46"";", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_SenderFivesPageTakesItsLimitsFromTheSenderTableRead()
        ' The fifteen block marks (senders 5 and 6's block at 1024), sender 5's first curve point 100.0 at 1032 (the range is 10% above the curve).
        Run(Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"1032=1000"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(110D, frm.NumUpDwn_HighAlrm_Snd5.Maximum)
            End Sub)
    End Sub

    ' The DNS names left empty, as a device holds them unless they were set: the annunciator address
    ' that follows them on the configuration page still goes to the device.
    <Fact>
    Public Sub WriteToDevice_TheAnnunciatorAddressIsSentWhileTheDnsNamesAreEmpty()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NumUpDwn_Cnfg_AnnIpOct1.Value = 10
                Assert.Equal("", Press(frm.Btn_WrToDev))
                frm.NumUpDwn_Cnfg_AnnIpOct1.Value = 1
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(10D, frm.NumUpDwn_Cnfg_AnnIpOct1.Value)
            End Sub)
    End Sub

    ' An event record at &HC00 with an engine temperature byte of 251 (-5, in 2 degree steps) below zero.
    <Fact>
    Public Sub EventRecord_ABelowZeroEngineTemperatureIsShown()
        Run({"11169=1", "3072=0", "3084=251"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Assert.Equal("-010 °C" & vbNewLine & "014 °F", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_EngTemp").Value)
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
