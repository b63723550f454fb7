Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D300MK2's jobs, run against the device stand-in (type codes 54018, 54020, 54532)
' and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD300MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D300MK2))
        RunOn(54018, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCodes()
        For Each code As Integer In {54018, 54020, 54532}
            RunOn(Of MainFrm_D300MK2)(code, {}, Sub(frm)
                                                   Assert.NotEqual(MainControlModule.languageDict("DeviceNotFound"), frm.TlStrpLbl1_DeviceID.Text)
                                                   Assert.True(frm.PollingTimer.Enabled)
                                               End Sub)
        Next
    End Sub

    ' Genset L1-N volts 230.5 (&H2806), genset frequency 50.0 (&H2863), genset runs 1234 (&H2978),
    ' digital output 2 on (&H2B9C), the first alarm word after the input alarms (shutdown bit 48).
    Private ReadOnly ScadaValues() As String = {"10246=2305", "10339=500", "10616=1234", "11164=2", "10507=1"}

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        Run(ConfigValues, Sub(frm)
                                        Press(frm.Btn_RdFrmDev)
                                        Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                                        frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                                        Press(frm.Btn_WrToDev)
                                        frm.PollingTimer.Stop()
                                        Assert.Equal(4US, Register(146))
                                    End Sub)
    End Sub

    ' A negative clock coefficient, which the module page can't put in its register (type 54018
    ' has no offset), stops the page's copy, and the write says so.
    <Fact>
    Public Sub APageValueItsRegisterCantHold_IsReportedOnWrite()
        Run(ConfigValues, Sub(frm)
                              Press(frm.Btn_RdFrmDev)
                              frm.NumUpDwn_Cnfg_RtcCoef.Value = -10
                              Dim said As String = Press(frm.Btn_WrToDev)
                              frm.PollingTimer.Stop()
                              Assert.Contains("GetPageModuleConfig() : ---> ", said)
                          End Sub)
    End Sub

    ' Input 1's name and the first e-mail server go to the device two letters a register, low byte
    ' first (their first registers at 1538 and 334).
    <Fact>
    Public Sub AnInputNameAndTheMailServer_AreWrittenWithBothLettersOfARegister()
        Run(ConfigValues, Sub(frm)
                              Press(frm.Btn_RdFrmDev)
                              frm.Mskd_TxtBx_Cnfg_DigIN01.Text = "ab"
                              frm.MskdTxtBx_Cnfg_EMailServer1.Text = "ab"
                              Press(frm.Btn_WrToDev)
                              frm.PollingTimer.Stop()
                              Assert.Equal(&H6261US, Register(1538))
                              Assert.Equal(&H6261US, Register(334))
                          End Sub)
    End Sub

    <Fact>
    Public Sub PanelKey_IsSentToTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_Pnl_Down)
                    frm.PollingTimer.Stop()
                    Assert.Equal(&H400US, Register(8193))
                End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_UserOutputs_3)
                    frm.PollingTimer.Stop()
                    Assert.Equal(3US, Register(8201))
                End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOffSwitchTheDaysHours()
        Run({}, Sub(frm)
                    frm.Btn_Schdl_MonAllOn.PerformClick()
                    Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                    frm.Btn_Schdl_MonAllOff.PerformClick()
                    Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub Clock_IsSetFromThePcTime()
        Run({}, Sub(frm)
                    frm.RdBtn_Cnfg_MdPcTm.Checked = True
                    Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                    frm.PollingTimer.Stop()
                    Assert.Equal(CUShort(Date.Now.Year - 2000), Register(&H1400))
                    Assert.Equal(CUShort(Date.Now.Month), Register(&H1401))
                End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        ' The first record of each 64-record page the window reads from &HC00: code &H800, mode flag 4.
        Run({"3072=2048", "3075=4"}, Sub(frm)
                                         Press(frm.Btn_Scd_Evnt_Read)
                                         Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                                         Assert.NotEmpty(rows)
                                         Dim csv As String = DialogFile("d300mk2_" & Guid.NewGuid().ToString("N") & ".csv")
                                         Press(frm.Btn_Scd_Evnt_Write, csv)
                                         Dim text As String = IO.File.ReadAllText(csv)
                                         IO.File.Delete(csv)
                                         Assert.Contains("POWER_ON", text)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub Events_ABelowZeroEngineTemperatureIsShownAndTheRecordFilled()
        ' The same records with engine temperature byte &HFB (-5, i.e. -10 °C) in word 12.
        Run({"3072=2048", "3075=4", "3084=251"}, Sub(frm)
                                                     Press(frm.Btn_Scd_Evnt_Read)
                                                     Dim cold = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("DtGrd_Col_EngTemp").Value) Like "-010 °C*").ToList()
                                                     Assert.NotEmpty(cold)
                                                     Assert.All(cold, Sub(r) Assert.NotEqual("", CStr(r.Cells("DtGrd_Col_Event").Value)))
                                                 End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_Rst_GenkW, "")
                    Press(frm.Btn_SetMainsTotalKWh, "1234")
                    frm.PollingTimer.Stop()
                    Assert.Equal(64US, Register(&H2004))
                    Assert.Equal(&HAAAAUS, Register(&H2013))
                    Assert.Equal(1234US, Register(&HC00))
                End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonicGraphs_ScaleStepsUpAndDown()
        Run({}, Sub(frm)
                    For k As Integer = 1 To 10
                        frm.Btn_Scope_Graph_Scl_Dwn.PerformClick()
                        frm.Btn_THD_Graph_Scl_Dwn.PerformClick()
                    Next
                    Assert.Equal(1024.0, frm.ScopeChart.ChartAreas(0).AxisY.Maximum)
                    Assert.Equal(10.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                    frm.Btn_Scope_Graph_Scl_Up.PerformClick()
                    frm.Btn_THD_Graph_Scl_Up.PerformClick()
                    Assert.Equal(-2048.0, frm.ScopeChart.ChartAreas(0).AxisY.Minimum)
                    Assert.Equal(20.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                End Sub)
    End Sub

    <Fact>
    Public Sub ModeMenu_AWrongPasswordIsRefused_AndBootModeIsOfferedOnlyOverUsb()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True   ' protection on, as the user left it
        Try
            Run({}, Sub(frm)
                        Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                        Assert.False(frm.DisableTlStrpMnItm.Checked)
                        Assert.False(frm.CnfgModeEnable)
                        Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                    End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionAndExit_ClosesTheWindow()
        Run({}, Sub(frm)
                    Dim shownVersion As String = Nothing
                    WindowD500DialogTests.WhenShown(Of AboutFrm)(Sub() frm.AboutToolStripMenuItem.PerformClick(),
                                                                 Sub(about)
                                                                     shownVersion = about.Lbl_About_Version.Text
                                                                     about.Btn_About_OK.PerformClick()
                                                                 End Sub)
                    Assert.Equal(GetType(AboutFrm).Assembly.GetName().Version.ToString(), shownVersion)
                    frm.ExitToolStripMenuItem.PerformClick()
                    Assert.True(frm.IsDisposed)
                    frm.PollingTimer.Stop()
                    MBVariable.AllLoopEnable = True
                End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile_AndTheProgramLanguageDialogOpens()
        Dim upload As String = DialogFile("d300mk2_upload.lang")
        Dim saved As String = DialogFile("d300mk2_saved.lang")
        IO.File.Delete(saved)
        Run({}, Sub(frm)
                    ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum.
                    Using w As New BinaryWriter(IO.File.Create(upload))
                        Dim sum As UInteger = 0
                        For i = 0 To 16386
                            Dim word As UShort = If(i < 3, MBVariable.PrmTypInfo(i), CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
                            w.Write(word)
                            sum += word
                        Next
                        w.Write(sum)
                    End Using
                    Answering(upload, Sub()
                                          frm.UploadLanguageToolStripMenuItem.PerformClick()
                                          WaitUntil(Function() frm.TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK"))
                                      End Sub)
                    frm.ReadLanguageToolStripMenuItem.PerformClick()
                    WaitUntil(Function() frm.TlStrp_ReadState.Text = "Language Read Finished")
                    Answering(saved, Sub()
                                         frm.WriteLngToFileToolStripMenuItem.PerformClick()
                                         WaitUntil(Function() IO.File.Exists(saved))
                                     End Sub)
                    Dim shown As Boolean = False
                    WindowD500DialogTests.WhenShown(Of LanguageForm)(Sub() frm.LanguageToolStripMenuItem.PerformClick(),
                                                                     Sub(lng)
                                                                         shown = True
                                                                         lng.Close()
                                                                     End Sub)
                    Assert.True(shown)
                End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = IO.File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

    <Fact>
    Public Sub PairedSlidersAndNumberBoxes_FollowEachOtherInTheirSteps()
        Run({}, Sub(frm)
                    frm.NumericUpDown2.Value = 1.2D
                    Assert.Equal(12, frm.TrackBar2.Value)
                    frm.NumericUpDown5.Value = 3.5D
                    Assert.Equal(7, frm.TrackBar5.Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        Run(ScadaValues, Sub(frm)
                             WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5" AndAlso frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                             Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                             Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                             Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                             Assert.Equal(1US, frm.DigOUTSts(1))
                             Assert.Equal("1", frm.Lbl_Output_stt_2.Text)
                             Assert.NotEqual("", frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
                             frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(4)
                             Assert.Same(frm.TbPg_DigINScd, frm.TbCntrl_AllViewScd.SelectedTab)
                             frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                             Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
                         End Sub)
    End Sub

    ' InitDigitalOutputScadaNames fills the output slots up to 40, whose state is output entry 41.
    <Fact>
    Public Sub OutputStateLabels_AreFilledUpToTheLastSlot()
        Run({"11164=1"}, Sub(frm)
                             WaitUntil(Function() frm.Lbl_Output_stt_1.Text = "1")
                             Assert.Equal("0", frm.Lbl_Output_stt_40.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d300mk2_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)   ' the top left corner is dark
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Run({}, Sub(frm)
                    WindowD500DialogTests.WhenShown(Of frmLogo)(Sub() frm.UploadLogoToolStripMenuItem.PerformClick(),
                                                                Sub(logo)
                                                                    logo.LoadLogoImage(picture)   ' what Open does with the picked file
                                                                    logo.Btn_Logo_OK.PerformClick()
                                                                End Sub)
                    Dim memory = MBVariable.FrmLogo.Logo.GLCD_MEMORY
                    Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                    Assert.Equal(CByte(&HFF), memory.MemBuff(7, 0))
                    Assert.Equal(CByte(0), memory.MemBuff(7, 100))
                End Sub)
    End Sub

    <Fact>
    Public Sub SenderCurve_SavedAsANewCurveInTheEditorShowsInTheSendersInputTypes()
        Dim sensorFile As String = Path.Combine(Path.GetDirectoryName(GetType(AddNewCurveFrm).Assembly.Location), "Sensor", "Sensor_D500.xml")
        Dim before As String = IO.File.ReadAllText(sensorFile)
        Dim senders As Integer = MainControlModule.allSenderDict.Count
        ' Sender type 1 named as a resistance sender, whose curves the pressure list holds.
        Dim typeNames() As String = ModBusRam.SenderNameStr
        ModBusRam.SenderNameStr = {"---", "Pt1000"}
        Try
            Run({}, Sub(frm)
                        frm.CmbBx_SndTyp_Snd1.SelectedIndex = 1
                        WindowD500DialogTests.WhenShown(Of SenderChart_Glb)(Sub() frm.Btn_GrphEdit_Snd1.PerformClick(),
                            Sub(editor)
                                WindowD500DialogTests.WhenShown(Of AddNewCurveFrm)(Sub() editor.Btn_SndChrt_SaveAs.PerformClick(),
                                                                                   Sub(saveAs)
                                                                                       saveAs.TxtBx_CurveName.Text = "Stand-in curve"
                                                                                       saveAs.Btn_Curve_OK.PerformClick()
                                                                                   End Sub)
                                editor.Btn_Snd1Chrt_Cancel.PerformClick()
                            End Sub)
                        Assert.Contains("Stand-in curve", frm.CmbBx_InpTyp_Snd1.Items.Cast(Of String)())
                    End Sub)
        Finally
            ModBusRam.SenderNameStr = typeNames
            IO.File.WriteAllText(sensorFile, before)
            If MainControlModule.allSenderDict.Count > senders Then
                MainControlModule.allSenderDict.Remove(senders)
                MainControlModule.allSenderTypeDict.Remove(senders)
                MainControlModule.SndPresTypeStrXML.Remove("Stand-in curve")
                MainControlModule.listOfSenderValuesDict.RemoveAt(MainControlModule.listOfSenderValuesDict.Count - 1)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFileAndOpensItAgain()
        Dim file As String = DialogFile("D300MK2Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54018, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D300MK2 = Connect(Of MainFrm_D300MK2)(port, conn)
            Press(frm.Btn_RdFrmDev)
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 5
            frm.NumUpDwn_Cnfg_ModBusAdr.Value = 7     ' a communication page value
            Press(frm.Btn_WrToFile, file)
            Assert.True(IO.File.Exists(file))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, file)
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Dim good() As Byte = IO.File.ReadAllBytes(file)
            IO.File.WriteAllBytes(file, New Byte(99) {})      ' a file too short for a configuration is refused
            Assert.Equal(MainControlModule.languageDict("Fileiswrongorcorrupt!"), Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            IO.File.WriteAllBytes(file, good)
            Disconnect(frm, conn)
            ' Offline, the connection window opens the window from the file for the type code it holds.
            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D300MK2)().First()
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_ModBusAdr.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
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
