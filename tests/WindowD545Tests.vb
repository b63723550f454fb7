Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D545's jobs, run against the device stand-in (type code 54597) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD545Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D545))
        RunOn(54597, values, job)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({}, Sub(frm)
                    Assert.Contains("D545", frm.TlStrpLbl1_DeviceID.Text)
                    Assert.True(frm.PollingTimer.Enabled)
                End Sub)
    End Sub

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

    ' A device with no DNS domain name leaves its box empty; the Wi-Fi name, further down the page, is still written (extra block 512, word 2),
    ' and the site ID keeps both letters of its register (communication block 1280, word 2).
    <Fact>
    Public Sub CommunicationPage_WithNoDnsDomainName_WritesTheWifiName()
        Run(ConfigValues, Sub(frm)
                              Press(frm.Btn_RdFrmDev)
                              frm.MskdTxtBx_Cnfg_SSID.Text = "zz"
                              frm.MskdTxtBx_Cnfg_SiteId.Text = "ab"
                              Press(frm.Btn_WrToDev)
                              frm.PollingTimer.Stop()
                              Assert.Equal(&H7A7AUS, Register(514))
                              Assert.Equal(&H6261US, Register(1282))
                          End Sub)
    End Sub

    ' The generator block's load add/substract delay (SRegParam 43, register 256 + 18 + 43) counts half seconds.
    <Fact>
    Public Sub LoadAddSubstractDelay_IsShownInHalfSeconds_AndWrittenBackUnchanged()
        Run(ConfigValues.Concat({"317=7"}).ToArray(), Sub(frm)
                                                          Press(frm.Btn_RdFrmDev)
                                                          Assert.Equal(3.5D, frm.NumUpDwn_Cnfg_GnLdShAdSbDly.Value)
                                                          Assert.Equal(3.5D, frm.NumUpDwn_Cnfg_GnLdAdSb_Dly.Value)
                                                          Press(frm.Btn_WrToDev)
                                                          frm.PollingTimer.Stop()
                                                          Assert.Equal(7US, Register(317))
                                                      End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFile_AndOpensItAgainOnlineAndOffline()
        Dim prm As String = DialogFile("D545Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54597, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D545 = Connect(Of MainFrm_D545)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, prm)
            Assert.True(File.Exists(prm))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, prm)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(prm, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D545)().First()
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
    Public Sub ModeMenu_AWrongPasswordIsRefused_BootModeOnlyOverUsb()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True
        Try
            Run({}, Sub(frm)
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
    Public Sub PanelKey_IsSentToTheDevice()
        Run({}, Sub(frm)
                    Press(frm.Btn_Pnl_Down)
                    frm.PollingTimer.Stop()
                    Assert.Equal(&H400US, Register(8193))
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
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        Run({"3072=2048", "3075=4"}, Sub(frm)
                                         Press(frm.Btn_Scd_Evnt_Read)
                                         Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                                         Assert.NotEmpty(rows)
                                         Dim csv As String = DialogFile("d545_" & Guid.NewGuid().ToString("N") & ".csv")
                                         Press(frm.Btn_Scd_Evnt_Write, csv)
                                         Dim text As String = IO.File.ReadAllText(csv)
                                         IO.File.Delete(csv)
                                         Assert.Contains("POWER_ON", text)
                                     End Sub)
    End Sub

    ' Word 12 of an event record is the engine temperature in 2 degree steps as a signed byte: &HFB is -10 degrees.
    <Fact>
    Public Sub Events_ShowAnEngineTemperatureBelowZero()
        Run({"3072=2048", "3075=4", "3084=251"}, Sub(frm)
                                                     Press(frm.Btn_Scd_Evnt_Read)
                                                     Assert.Contains(frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("DtGrd_Col_EngTemp").Value).StartsWith("-010 "))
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
    Public Sub ExportPowerFactor_StepsUpAndDown()
        Run({}, Sub(frm)
                    Dim before As Integer = frm.TrckBr_ExpPowFactor.Value
                    frm.Btn_ExpPowFactor_Up.PerformClick()
                    Assert.Equal(Math.Min(before + 1, frm.TrckBr_ExpPowFactor.Maximum), frm.TrckBr_ExpPowFactor.Value)
                    frm.Btn_ExpPowFactor_Down.PerformClick()
                    frm.Btn_ExpPowFactor_Down.PerformClick()
                    Assert.Equal(Math.Max(Math.Min(before + 1, frm.TrckBr_ExpPowFactor.Maximum) - 2, frm.TrckBr_ExpPowFactor.Minimum), frm.TrckBr_ExpPowFactor.Value)
                End Sub)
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

    ' Genset L1-N volts 230.5 (&H2806), genset frequency 50.0 (&H2863), genset runs 1234 (&H2978).
    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        Run({"10246=2305", "10339=500", "10616=1234"}, Sub(frm)
                                                           WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5" AndAlso frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                                                           Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                                                           Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                                                           Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                                                           frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                                                           Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                                                           frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                                                           ' From the Scada view the first choice shows the group chosen before (SlctMainTab sets
                                                           ' MainTabIx after it selects the Configuration tab); the next choice shows its own.
                                                           frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(3)
                                                           Assert.Equal(1, frm.TbCntrl1_Main.SelectedIndex)
                                                           Assert.True(frm.TbCntrl_GensCnfg.Visible)
                                                       End Sub)
    End Sub

    ' Bit 15 of the last shutdown word (&H2908 + 15) is alarm 256, the last name of AlarmDefStr.
    <Fact>
    Public Sub ShutdownAlarm256_IsShown_AndMonitoringGoesOn()
        Run({"10519=32768", "10616=1234"}, Sub(frm)
                                               WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                                               Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                                               Assert.Contains(ModBusRam.AlarmDefStr(255).Trim, frm.Lbl_Alarm_Val_ShtDwn.Text)
                                           End Sub)
    End Sub

    ' The digital inputs word (&H2885), two bits an input: 21845 puts every on-board input in state 1.
    <Fact>
    Public Sub InputStateLabels_ShowTheOnBoardInputsOfTheScadaWord()
        Run({"10373=21845"}, Sub(frm)
                                 WaitUntil(Function() frm.Lbl_Input_stt_1.Text <> "Lbl_Input_stt_1")
                                 Assert.Equal("1", frm.Lbl_Input_stt_1.Text)
                             End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d545_logo.png")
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
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile_AndTheProgramLanguageDialogOpens()
        Dim upload As String = DialogFile("d545_upload.lang")
        Dim saved As String = DialogFile("d545_saved.lang")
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

End Class
