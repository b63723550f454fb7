Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D510's jobs, run against the device stand-in (type code 54544) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD510Tests

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"146=7"}).ToArray()

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D510))
        RunOn(Of MainFrm_D510)(54544, values, Sub(frm)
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
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(1).Nodes(2)
                Assert.Equal(2, frm.TbCntrl_GensCnfg.SelectedIndex)
            End Sub)
    End Sub

    ' The last shutdown alarm bit (word 15 bit 15 at &H2917) is alarm 256; the poll goes on to the counters.
    <Fact>
    Public Sub TheLastShutdownAlarm_IsShown_AndTheCountersStillCome()
        Run({"10519=32768", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                Assert.Equal(ModBusRam.AlarmDefStr(255).Trim() & vbNewLine, frm.Lbl_Alarm_Val_ShtDwn.Text)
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
                frm.CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 1
                Assert.False(frm.Mskd_TxtBx_Cnfg_DigIN10.Enabled)
                frm.CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0
                Assert.True(frm.Mskd_TxtBx_Cnfg_DigIN10.Enabled)
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' Input 25's name goes to the device two letters a register, low byte first (its first at 1794).
    <Fact>
    Public Sub AnInputName_IsWrittenWithBothLettersOfARegister()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.Mskd_TxtBx_Cnfg_DigIN25.Text = "ab"
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&H6261US, Register(1794))
            End Sub)
    End Sub

    ' A DNS user name shorter than its ten bytes; the mail password is packed after it.
    <Fact>
    Public Sub AShortDnsUserName_StillLetsTheLaterCommFieldsBeWritten()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.MskdTxtBx_Cnfg_DnsUsrNm.Text = "ab"
                frm.MskdTxtBx_Cnfg_EMailPswrd.Text = "pw"
                Assert.Equal("", Press(frm.Btn_WrToDev))
                frm.MskdTxtBx_Cnfg_EMailPswrd.Text = ""
                Press(frm.Btn_RdFrmDev)
                Assert.Equal("pw", frm.MskdTxtBx_Cnfg_EMailPswrd.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFile_AndOpensItAgainOnlineAndOffline()
        Dim prm As String = DialogFile("D510Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54544, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D510 = Connect(Of MainFrm_D510)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, prm)
            Assert.True(File.Exists(prm))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, prm)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(prm, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D510)().First()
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
    Public Sub AnalogInputPage_ShowsTheFifthSendersReading()
        ' Sender 5 of the eight reads 55.5 (&H2875); the analog input page shows it in its second unit too.
        Run({"10357=555"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_AnIN_Val2_IN5.Text.StartsWith("55.5"))
                Assert.StartsWith("55.5", frm.Lbl_AnIN_Val2_IN5.Text)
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
                Dim csv As String = DialogFile("d510_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Dim text As String = File.ReadAllText(csv)
                File.Delete(csv)
                Assert.Contains("POWER_ON", text)
            End Sub)
    End Sub

    ' The newest record's engine temperature byte (word 12, &HC0C) is &HF6, that is -10 in 2 °C steps.
    <Fact>
    Public Sub Events_ShowATemperatureBelowZero()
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
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d510_logo.png")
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
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d510_upload.lang")
        Dim saved As String = DialogFile("d510_saved.lang")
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
                Answering(upload, Sub()
                                      frm.UploadLanguageToolStripMenuItem.PerformClick()
                                      WaitUntil(Function() frm.TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK"))
                                  End Sub)
                Assert.Equal(MainControlModule.languageDict("LngWrToDevOK"), frm.TlStrp_ReadState.Text)
                frm.ReadLanguageToolStripMenuItem.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Language Read Finished")
                Answering(saved, Sub()
                                     frm.WriteLngToFileToolStripMenuItem.PerformClick()
                                     WaitUntil(Function() File.Exists(saved))
                                 End Sub)
            End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                frm.PollingTimer.Stop()
                Assert.Equal(3US, Register(8201))
            End Sub)
    End Sub

End Class
