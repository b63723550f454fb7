Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D200's jobs, run through the window's own code against the device stand-in
' (type code 53760) and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD200Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D200))
        RunOn(53760, values, Sub(frm As MainFrm_D200)
                                 job(frm)
                                 WaitUntil(Function() Not frm.RequestPending)
                                 frm.PollingTimer.Stop()
                             End Sub)
    End Sub

    ' Genset voltage L1 230.5 V (&H2806), frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegisters_AndTheTreeSwitchesThePages()
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                Assert.Contains("D200", frm.TlStrpLbl1_DeviceID.Text)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(4)
                Assert.Same(frm.TbPg_DigINScd, frm.TbCntrl_AllViewScd.SelectedTab)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

    ' Genset runs (&H2978, two words, low word first) with the top bit of its high word set.
    <Fact>
    Public Sub Counters_ShowAHighWordFrom8000hUpAsPositive()
        Run({"10617=32768"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "2147483648")
                Assert.Equal("2147483648", frm.Lbl_Cntrs_GensRun_Val.Text)
            End Sub)
    End Sub

    ' Sender 1 reads 12.3 (&H2871); the analog input page shows it in its second unit too.
    <Fact>
    Public Sub AnalogInputPage_ShowsASendersReading()
        Run({"10353=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_AnIN_Val2_IN1.Text.StartsWith("12.3"))
                Assert.StartsWith("12.3", frm.Lbl_AnIN_Val2_IN1.Text)
            End Sub)
    End Sub

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    <Fact>
    Public Sub ReadFromDeviceAndWriteBack()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Press(frm.Btn_WrToDev)
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' A read in which a block lacks its mark fails: nothing read is offered for writing back.
    <Fact>
    Public Sub ReadFromDevice_ABlockWithoutItsMarkFailsTheRead()
        Run({"128=43690", "146=7"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.False(frm.Btn_WrToDev.Enabled)
                Assert.Equal(MainControlModule.languageDict("ReadPackageFail"), frm.TlStrp_ReadState.Text)
            End Sub)
    End Sub

    ' Every configuration block marked (registers 128 x k); sender 1 (block at 768) with its low alarm
    ' enabled (type word &H1000) at -1.0 (65526), a curve from -40.0 to 100.0 and the name "AB".
    <Fact>
    Public Sub SenderPage_ANegativeLimitAndANameAreReadAndWrittenBack()
        Run(Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"770=4096", "771=65526", "776=65136", "778=1000", "807=16961"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(-1D, frm.NumUpDwn_LowAlrm_Snd1.Value)
                Press(frm.Btn_WrToDev)
                Assert.Equal(65526US, Register(771))
                Assert.Equal(&H4241US, Register(807))
            End Sub)
    End Sub

    ' The DNS address "AB" (&H4241 at 2006, in the block at 1920) stays as read when an APN password is entered and written.
    <Fact>
    Public Sub CommunicationPage_TheApnPasswordIsWrittenAndTheDnsAddressKept()
        Run(ConfigValues.Concat({"2006=16961"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.MskdTxtBx_Cnfg_ApnUsrPsw.Text = "XY"
                Press(frm.Btn_WrToDev)
                Assert.Equal(&H5958US, Register(1371))
                Assert.Equal(&H4241US, Register(2006))
            End Sub)
    End Sub

    ' Shutdown alarm word 15 bit 15 (&H2917) is alarm 256; the poll goes on to the counters.
    <Fact>
    Public Sub TheLastShutdownAlarm_IsShown_AndTheCountersStillCome()
        Run({"10519=32768", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                Assert.Equal(ModBusRam.AlarmDefStr(255).Trim() & vbNewLine, frm.Lbl_Alarm_Val_ShtDwn.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D200Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(53760, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D200 = Connect(Of MainFrm_D200)(port, conn)
            Press(frm.Btn_RdFrmDev)
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 5
            Assert.Contains(MainControlModule.languageDict("WriteOK"), Press(frm.Btn_WrToFile, file))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 2
            Press(frm.Btn_RdFrmFile, file)
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            WaitUntil(Function() Not frm.RequestPending)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D200)().First()
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            Dim bytes() As Byte = IO.File.ReadAllBytes(file)
            bytes(36) = CByte(bytes(36) Xor 1)                   ' a file whose sum does not match is refused
            IO.File.WriteAllBytes(file, bytes)
            Assert.Contains(MainControlModule.languageDict("Fileiswrongorcorrupt!"), Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(5D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    ' A site west of Greenwich: its negative longitude is saved with the rest of the page and loaded back.
    <Fact>
    Public Sub NegativeLongitude_IsSavedToAFileAndLoadedBack()
        Dim file As String = DialogFile("D200Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NmUpDown_Longitude.Value = -3
                Press(frm.Btn_WrToFile, file)
                frm.NmUpDown_Longitude.Value = 0
                Press(frm.Btn_RdFrmFile, file)
                Assert.Equal(-3D, frm.NmUpDown_Longitude.Value)
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                For Each key As KeyValuePair(Of Button, Integer) In {New KeyValuePair(Of Button, Integer)(frm.Btn_Pnl_Down, &H400),
                                                                     New KeyValuePair(Of Button, Integer)(frm.Btn_Pnl_Up, &H200),
                                                                     New KeyValuePair(Of Button, Integer)(frm.Btn_Pnl_MC, &H40)}
                    Press(key.Key)
                    Assert.Equal(CUShort(key.Value), Register(8193))
                Next
            End Sub)
    End Sub

    ' The first record of each 64-record page the window reads from &HC00: code &H800 (power on).
    <Fact>
    Public Sub EventLog_IsReadFromTheDevice_AndSavedToAFile()
        Dim csv As String = DialogFile("d200_" & Guid.NewGuid().ToString("N") & ".csv")
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Assert.NotEmpty(rows)
                Dim powerOn As DataGridViewRow = rows.First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Assert.Contains("""" & CStr(powerOn.Cells("DtGrd_Col_EventNo").Value) & """;""POWER_ON"";", File.ReadAllText(csv))
            End Sub)
        File.Delete(csv)
    End Sub

    ' The power-on record with an engine temperature of -20 C: its word 12 low byte &HF6, in 2 C steps.
    <Fact>
    Public Sub EventLog_ShowsATemperatureBelowZero()
        Run({"3072=2048", "3084=246"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim powerOn As DataGridViewRow = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                Assert.StartsWith("-020", CStr(powerOn.Cells("DtGrd_Col_EngTemp").Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub EventLog_SavedTwiceToAFile_TheSecondSaveReplacesTheFirst()
        Dim csv As String = DialogFile("d200_" & Guid.NewGuid().ToString("N") & ".csv")
        Run({},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Press(frm.Btn_Scd_Evnt_Write, csv)
            End Sub)
        Assert.Single(File.ReadAllLines(csv).Where(Function(l) l.StartsWith("""Device Type")))
        File.Delete(csv)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Rst_GenkW)
                Assert.Equal(64US, Register(8196))
                Press(frm.Btn_Rst_AllCntrs)
                Assert.Equal(511US, Register(8196))
                Press(frm.Btn_SetMainsTotalKWh, "1234")
                Assert.Equal(&HAAAAUS, Register(8211))
                Assert.Equal(1234US, Register(3072))
            End Sub)
    End Sub

    ' 70000 = 1 x 65536 + 4464: the counter's two words at 3072.
    <Fact>
    Public Sub Counters_AValueAbove65535IsSet()
        Run({},
            Sub(frm)
                Press(frm.Btn_SetMainsTotalKWh, "70000")
                Assert.Equal(4464US, Register(3072))
                Assert.Equal(1US, Register(3073))
            End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOffClearsTheDaysHours()
        Run({},
            Sub(frm)
                For Hr As Integer = 0 To 23
                    frm.ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Hr, True)
                    frm.ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Hr, True)
                Next
                frm.Btn_Schdl_TueAllOff.PerformClick()
                Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Tue.CheckedItems.Count)
                Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Sun.CheckedItems.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonicGraphs_ScaleStepsUpAndDown()
        Run({},
            Sub(frm)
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
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                Assert.Equal(3US, Register(&H2009))
            End Sub)
    End Sub

    <Fact>
    Public Sub SenderCurveEditors_OpenOnTheirSendersTable()
        Run({},
            Sub(frm)
                Dim shown As New List(Of Integer)
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each editor As SenderChart_Glb In Application.OpenForms.OfType(Of SenderChart_Glb)().Where(Function(f) f.Visible).ToList()
                                              shown.Add(editor.getSenderPgIdx)
                                              Assert.Same(frm.SndTable, editor.getSetSenderTable)
                                              editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                          Next
                                      End Sub
                look.Start()
                frm.Btn_GrphEdit_Snd1.PerformClick()
                frm.Btn_GrphEdit_Snd2.PerformClick()
                frm.Btn_GrphEdit_Snd3.PerformClick()
                look.Stop()
                Assert.Equal({0, 1, 2}, shown)
            End Sub)
    End Sub

    ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum.
    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d200_upload.lang")
        Dim saved As String = DialogFile("d200_saved.lang")
        File.Delete(saved)
        Run({},
            Sub(frm)
                Using w As New BinaryWriter(File.Create(upload))
                    Dim sum As UInteger = 0
                    For i = 0 To 16386
                        Dim word As UShort = If(i < 3, MBVariable.PrmTypInfo(i), CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
                        w.Write(word)
                        sum += word
                    Next
                    w.Write(sum)
                End Using
                Press(frm.UploadLanguageToolStripMenuItem, upload)
                Assert.Equal(MainControlModule.languageDict("LngWrToDevOK"), frm.TlStrp_ReadState.Text)
                Press(frm.ReadLanguageToolStripMenuItem)
                Press(frm.WriteLngToFileToolStripMenuItem, saved)
            End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

    <Fact>
    Public Sub LanguageMenu_ListsTheLanguages()
        Run({},
            Sub(frm)
                Dim languages As String() = Nothing
                Dim look As New Timer With {.Interval = 300}
                AddHandler look.Tick, Sub()
                                          For Each f As LanguageForm In Application.OpenForms.OfType(Of LanguageForm)().Where(Function(x) x.Visible).ToList()
                                              look.Stop()
                                              languages = f.cmbBx_LngSelect.Items.Cast(Of String)().ToArray()
                                              f.Close()
                                          Next
                                      End Sub
                look.Start()
                frm.LanguageToolStripMenuItem.PerformClick()
                Assert.Contains("ENGLISH", languages)
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d200_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Run({},
            Sub(frm)
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each logo As frmLogo In Application.OpenForms.OfType(Of frmLogo)().Where(Function(x) x.Visible).ToList()
                                              look.Stop()
                                              logo.LoadLogoImage(picture)
                                              logo.Btn_Logo_OK.PerformClick()
                                          Next
                                      End Sub
                look.Start()
                frm.UploadLogoToolStripMenuItem.PerformClick()
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
                Assert.Equal(CByte(0), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 100))
            End Sub)
    End Sub

    <Fact>
    Public Sub ModeMenu_AWrongPasswordIsRefused_AndBootModeIsNotSentOverTcp()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Run({},
            Sub(frm)
                frm.EnableTlStrpMnItm.Checked = True
                frm.DisableTlStrpMnItm.Checked = False
                Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                Assert.False(frm.DisableTlStrpMnItm.Checked)
                frm.EnableTlStrpMnItm.Checked = False
                Answering("not-the-password", Sub() frm.EnableTlStrpMnItm.PerformClick())
                Assert.False(frm.EnableTlStrpMnItm.Checked)
                frm.BtMdTlStrpMnItm.Enabled = True
                Assert.NotEmpty(Press(frm.BtMdTlStrpMnItm))
                Assert.Equal(MainControlModule.languageDict("NotSentBootCmd"), frm.TlStrpLbl1_DataSts.Text)
            End Sub)
        Global.My.Settings.UsrSt_PassEnb = setting
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutBox_ExitClosesTheWindow()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each about As AboutFrm In Application.OpenForms.OfType(Of AboutFrm)().Where(Function(f) f.Visible).ToList()
                                              shown = True
                                              about.Btn_About_OK.PerformClick()
                                          Next
                                      End Sub
                look.Start()
                frm.AboutToolStripMenuItem.PerformClick()
                look.Stop()
                Assert.True(shown)
                frm.PollingTimer.Stop()
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(MBVariable.AllLoopEnable)
                MBVariable.AllLoopEnable = True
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

End Class
