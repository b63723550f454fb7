Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D200MK2's jobs, run against the device stand-in (type code 53762) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD200MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D200MK2))
        RunOn(53762, values, job)
    End Sub

    ' Genset L1-N voltage 230.5 V (&H2806, two words), genset frequency 50.0 Hz (&H2863), 1234 genset runs (&H2978).
    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegisters_AndTheTreesSwitchThePages()
        Run({"10246=2305", "10339=500", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(7).Nodes(6)
                Assert.Equal(6, frm.TbCntrl_CommCnfg.SelectedIndex)
                frm.PollingTimer.Stop()
            End Sub)
    End Sub

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = {"128=43690", "146=7"}

    <Fact>
    Public Sub ReadFromDevice_AndWriteAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Assert.Empty(Press(frm.Btn_WrToDev))
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' Sender 1's block (mark at register 768) with its low alarm limit below zero: -10.0, stored as 65436 at 771.
    <Fact>
    Public Sub ReadFromDevice_TakesASenderLimitBelowZero()
        Run({"768=43690", "771=65436"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.PollingTimer.Stop()
                Assert.Equal(-100S, frm.CnfgSnd01Prm.Snd0LowAlrmLim)
            End Sub)
    End Sub

    ' Shutdown alarm word 15 bit 15 (&H2917) is alarm 256; the poll goes on to the counters.
    <Fact>
    Public Sub TheLastShutdownAlarm_IsShown_AndTheCountersStillCome()
        Run({"10519=32768", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                frm.PollingTimer.Stop()
                Assert.Equal(ModBusRam.AlarmDefStr(255).Trim() & vbNewLine, frm.Lbl_Alarm_Val_ShtDwn.Text)
            End Sub)
    End Sub

    ' Digital input 13's name "AB" (&H4241 at 1666, in the block at 1664) is written back whole.
    <Fact>
    Public Sub ReadFromDevice_AndWriteBack_KeepsAnInputName()
        Run({"1664=43690", "1666=16961"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&H4241US, Register(1666))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D200MK2Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(53762, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D200MK2 = Connect(Of MainFrm_D200MK2)(port, conn)
            Press(frm.Btn_RdFrmDev)
            frm.NumUpDwn_Cnfg_NtwIpOct1.Value = 192
            Assert.Equal(MainControlModule.languageDict("WriteOK"), Press(frm.Btn_WrToFile, file))
            Assert.True(IO.File.Exists(file))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            frm.NumUpDwn_Cnfg_NtwIpOct1.Value = 10
            Press(frm.Btn_RdFrmFile, file)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.Equal(192D, frm.NumUpDwn_Cnfg_NtwIpOct1.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D200MK2)().First()
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            IO.File.WriteAllBytes(file, New Byte(99) {})      ' a file of another length is refused
            Assert.NotEqual("ReadOK!", Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.Dispose()
            conn.Dispose()
        Finally
            device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SaveToFile_OverALongerFile_OpensAgain()
        Dim file As String = DialogFile("D200MK2Test_" & Guid.NewGuid().ToString("N") & ".prm")
        IO.File.WriteAllBytes(file, New Byte(4999) {})
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.EndsWith(MainControlModule.languageDict("WriteOK"), Press(frm.Btn_WrToFile, file))
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
                Press(frm.Btn_RdFrmFile, file)
                frm.PollingTimer.Stop()
                IO.File.Delete(file)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                frm.PollingTimer.Stop()
                Assert.Equal(&H400US, Register(&H2001))
            End Sub)
    End Sub

    ' The first record of each page the window reads from &HC00: code &H800 (power on), mode flag 4.
    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Dim powerOn As DataGridViewRow = rows.First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                Dim csv As String = DialogFile("d200mk2_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                frm.PollingTimer.Stop()
                Dim text As String = IO.File.ReadAllText(csv)
                IO.File.Delete(csv)
                Assert.Contains("""" & CStr(powerOn.Cells("DtGrd_Col_EventNo").Value) & """;""POWER_ON"";", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_SavedOverAnEarlierFile_ReplaceIt()
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim csv As String = DialogFile("d200mk2_" & Guid.NewGuid().ToString("N") & ".csv")
                IO.File.WriteAllText(csv, "an earlier save")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                frm.PollingTimer.Stop()
                Dim text As String = IO.File.ReadAllText(csv)
                IO.File.Delete(csv)
                Assert.DoesNotContain("an earlier save", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSet()
        Run({},
            Sub(frm)
                Press(frm.Btn_Rst_GenkW)
                WaitUntil(Function() Not frm.RequestPending)
                Press(frm.Btn_SetMainsTotalKWh, "1234")
                frm.PollingTimer.Stop()
                Assert.Equal(64US, Register(&H2004))
                Assert.Equal(&HAAAAUS, Register(&H2013))
                Assert.Equal(1234US, Register(&HC00))
            End Sub)
    End Sub

    <Fact>
    Public Sub CounterSet_RefusesAnEntryThatIsNoNumberOrTooLarge()
        Run({},
            Sub(frm)
                Assert.Equal(MainControlModule.languageDict("CntrsSetClearMsg4"), Press(frm.Btn_SetMainsTotalKWh, "abc"))
                Assert.Equal(MainControlModule.languageDict("CntrsSetClearMsg3"), Press(frm.Btn_SetMainsTotalKWh, "70000"))
                frm.PollingTimer.Stop()
                Assert.Equal(0US, Register(&H2013))
            End Sub)
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOff()
        Run({},
            Sub(frm)
                frm.Btn_Schdl_MonAllOn.PerformClick()
                Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                frm.Btn_Schdl_MonAllOff.PerformClick()
                Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                frm.PollingTimer.Stop()
            End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                frm.PollingTimer.Stop()
                Assert.Equal(3US, Register(&H2009))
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
                    frm.Btn_Scope_Graph_Scl_Dwn.PerformClick()
                    frm.Btn_THD_Graph_Scl_Dwn.PerformClick()
                Next
                Dim scope As Double = frm.ScopeChart.ChartAreas(0).AxisY.Maximum
                Dim thd As Double = frm.THDChart.ChartAreas(0).AxisY.Maximum
                frm.Btn_Scope_Graph_Scl_Up.PerformClick()
                frm.Btn_THD_Graph_Scl_Up.PerformClick()
                frm.PollingTimer.Stop()
                Assert.True(frm.ScopeChart.ChartAreas(0).AxisY.Maximum > scope)
                Assert.True(frm.THDChart.ChartAreas(0).AxisY.Maximum > thd)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutBox_ExitClosesTheWindow()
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
                frm.PollingTimer.Stop()
                AllLoopEnable = True
            End Sub)
    End Sub


    <Fact>
    Public Sub ModeMenuAndConfigurationTab_RefuseAWrongPassword_BootModeOnlyOverUsb()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True
        Try
            Run({},
                Sub(frm)
                    Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                    Assert.False(frm.DisableTlStrpMnItm.Checked)
                    Answering("not-the-password", Sub() frm.TbCntrl1_Main.SelectedTab = frm.TbPg_ConfigMain)
                    Assert.NotSame(frm.TbPg_ConfigMain, frm.TbCntrl1_Main.SelectedTab)
                    Assert.False(frm.CnfgModeEnable)
                    Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                    frm.PollingTimer.Stop()
                End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

    <Fact>
    Public Sub SenderCurveEditor_OpensOnTheSendersPage()
        Run({},
            Sub(frm)
                Dim page As Integer = -1
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each editor As SenderChart_Glb In Application.OpenForms.OfType(Of SenderChart_Glb)().Where(Function(f) f.Visible).ToList()
                                              page = editor.getSenderPgIdx
                                              editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                          Next
                                      End Sub
                ' Sender 2 as the start's read of the stand-in sets it (a window opened on a configuration page last time does not read at start).
                frm.CmbBx_SndTyp_Snd2.SelectedIndex = 3
                look.Start()
                frm.Btn_GrphEdit_Snd2.PerformClick()
                look.Stop()
                frm.PollingTimer.Stop()
                Assert.Equal(1, page)
                Assert.NotEmpty(frm.CmbBx_InpTyp_Snd2.Items)
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d200mk2_logo.png")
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
                                          For Each logo As frmLogo In Application.OpenForms.OfType(Of frmLogo)().Where(Function(f) f.Visible).ToList()
                                              logo.LoadLogoImage(picture)
                                              logo.Btn_Logo_OK.PerformClick()
                                          Next
                                      End Sub
                look.Start()
                frm.UploadLogoToolStripMenuItem.PerformClick()
                look.Stop()
                frm.PollingTimer.Stop()
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
                Assert.Equal(CByte(0), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 100))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d200mk2_upload.lang")
        Dim saved As String = DialogFile("d200mk2_saved.lang")
        IO.File.Delete(saved)
        Run({},
            Sub(frm)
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
                frm.PollingTimer.Stop()
            End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = IO.File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

End Class
