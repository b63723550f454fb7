Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D500MK2's jobs, run against the device stand-in (type code 54530) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD500MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D500MK2))
        RunOn(54530, values, job)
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
                Assert.Same(frm.TbPg_GenScd, frm.TbCntrl_AllViewScd.SelectedTab)
                ' A configuration node settles on its page (the tree and the tab control select each other while they disagree),
                ' also in the synchronization group, whose handler runs with the events off too and names the analog outputs page.
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(0).Nodes(6)
                Assert.Same(frm.TbPg_DevCnfgRmtBattery, frm.TbCntrl_DevCnfg.SelectedTab)
                Assert.Same(frm.TrVw_MainConfig.Nodes(0).Nodes(6), frm.TrVw_MainConfig.SelectedNode)
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(9).Nodes(3)
                Assert.Same(frm.TbPg_AnalogOutputs, frm.TbCntrl_Synchronization.SelectedTab)
                Assert.Same(frm.TrVw_MainConfig.Nodes(9).Nodes(3), frm.TrVw_MainConfig.SelectedNode)
                frm.TbCntrl1_Main.SelectedTab = frm.TbPg_ScadaMain   ' back to the display, the page the next window opens on
                frm.PollingTimer.Stop()
            End Sub)
    End Sub

    ' The last shutdown alarm bit (word 15, bit 15 at 10519), alarm number 256, is named and the poll goes on to the counters.
    <Fact>
    Public Sub LiveMonitoring_TheLastAlarmBitIsShown()
        Run({"10519=32768", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                frm.PollingTimer.Stop()
                Assert.Equal(ModBusRam.AlarmDefStr(255).Trim(), frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
            End Sub)
    End Sub

    ' The governor output is the base (1437, 50.0) plus half the signed correction (11377): the word 65521 is -1.5,
    ' rounded to -2, so 50 - 1 = 49 (decoded one unit high, -1.4, it came out 50).
    <Fact>
    Public Sub Synchroscope_GovernorOutputDecodesANegativeCorrection()
        Run({"1437=500", "11377=65521"},
            Sub(frm)
                WaitUntil(Function() {"49", "50"}.Contains(frm.Lbl_SynchroscopeGovValue.Text))
                frm.PollingTimer.Stop()
                Assert.Equal("49", frm.Lbl_SynchroscopeGovValue.Text)
            End Sub)
    End Sub

    ' The sixteen blocks' marks at registers 128 * k, the generator voltage limits in their order (low warning -15.0,
    ' low shutdown -20.0, high warning 10.0, high shutdown 15.0 at 286-289), and the LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly Marks() As String = Enumerable.Range(1, 16).Select(Function(k) (128 * k) & "=43690").Concat({"286=850", "287=800", "288=1100", "289=1150"}).ToArray()
    Private ReadOnly ConfigValues() As String = Marks.Concat({"146=7"}).ToArray()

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

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D500MK2Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54530, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D500MK2 = Connect(Of MainFrm_D500MK2)(port, conn)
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
            frm = Application.OpenForms.OfType(Of MainFrm_D500MK2)().First()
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
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Down)
                frm.PollingTimer.Stop()
                Assert.Equal(&H400US, Register(&H2001))
            End Sub)
    End Sub

    ' The window reads 400 event records from &HC00 a page at a time.
    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Assert.Equal(400, rows.Count)
                Dim csv As String = DialogFile("d500mk2_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                frm.PollingTimer.Stop()
                Dim text As String = IO.File.ReadAllText(csv)
                IO.File.Delete(csv)
                Assert.Contains("""" & CStr(rows(0).Cells("DtGrd_Col_EventNo").Value) & """;", text)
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
                Assert.Equal(MainControlModule.languageDict("CntrsSetClearMsg3"), Press(frm.Btn_SetMainsTotalKWh, "4294967296"))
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

    ' With the device gone the clock write fails, and the window says so.
    <Fact>
    Public Sub Clock_AFailedWriteIsReported()
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54530, port)
        Try
            Dim frm As MainFrm_D500MK2 = Connect(Of MainFrm_D500MK2)(port, conn)
            device.Kill()
            device.WaitForExit()
            frm.RdBtn_Cnfg_MdPcTm.Checked = True
            Assert.Contains("Write failed... ", Press(frm.Btn_Cnfg_Mdl_TimeAdj))
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)
            conn.Dispose()
        Finally
            If Not device.HasExited Then device.Kill()
        End Try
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
        Dim picture As String = DialogFile("d500mk2_logo.png")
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
    Public Sub ExportedPowerFactor_StepsUpAndDown()
        Run({},
            Sub(frm)
                Dim start As Integer = frm.TrckBr_ExpPowFactor.Value
                frm.Btn_ExpPowFactor_Up.PerformClick()
                Assert.Equal(start + 1, frm.TrckBr_ExpPowFactor.Value)
                frm.Btn_ExpPowFactor_Down.PerformClick()
                frm.Btn_ExpPowFactor_Down.PerformClick()
                Assert.Equal(start - 1, frm.TrckBr_ExpPowFactor.Value)
                frm.PollingTimer.Stop()
            End Sub)
    End Sub

    ' The DC genset pages' number boxes and sliders follow each other; values stored in tenths have their slider in tenths.
    <Fact>
    Public Sub DcGensetBoxesAndSlidersFollowEachOther()
        Run({},
            Sub(frm)
                frm.PollingTimer.Stop()
                frm.NumUpDwn_Opt_NomChargeVoltage.Value = 27.5D
                Assert.Equal(275, frm.TrckBr_Dc_Opt_NomChargeVoltage.Value)
                frm.NumUpDw_PID_PGain.Value = 12
                Assert.Equal(12, frm.TrckBr_Dc_PID_PGain.Value)
                frm.NumUpDw_Alarm_HighVoltWarn.Value = 26.5D
                Assert.Equal(265, frm.TrckBr_Dc_Alarm_HighVoltWarn.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile_AndTheProgramLanguageDialogOpens()
        Dim upload As String = DialogFile("d500mk2_upload.lang")
        Dim saved As String = DialogFile("d500mk2_saved.lang")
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
                Dim shown As Boolean = False
                WindowD500DialogTests.WhenShown(Of LanguageForm)(Sub() frm.LanguageToolStripMenuItem.PerformClick(),
                                                                 Sub(lng)
                                                                     shown = True
                                                                     lng.Close()
                                                                 End Sub)
                frm.PollingTimer.Stop()
                Assert.True(shown)
            End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = IO.File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

    ' Input 1 (643 at register 642: function 3, latched, alarm type 2) set to the text function and named PUMP is
    ' written (its word and its name from 1538); the input 1 event record put at &HC00 (code 0, 17.35.46 on 15.12.2026)
    ' then reads as that name, and the list is saved to a .csv.
    <Fact>
    Public Sub InputOneNamedAndWritten_ItsEventRecordShowsTheName_AndIsSavedToACsv()
        Run(Marks.Concat({"642=643", "11169=1", "3072=0", "3073=35959", "3074=13711"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(3, frm.CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex)
                frm.CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0
                frm.Mskd_TxtBx_Cnfg_DigIN01.Text = "PUMP"
                Assert.Equal("", Press(frm.Btn_WrToDev))
                Press(frm.Btn_Scd_Evnt_Read)
                Assert.Equal("15.12.2026" & vbCrLf & "17.35.46", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_Date").Value)
                Assert.Equal("NO_ALR" & vbCrLf & "PUMP", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_Event").Value)
                Dim csv As String = DialogFile("d500mk2_" & Guid.NewGuid().ToString("N") & ".csv")
                Assert.Equal(languageDict("WriteOK"), Press(frm.Btn_Scd_Evnt_Write, csv))
                frm.PollingTimer.Stop()
                Dim text As String = IO.File.ReadAllText(csv)
                IO.File.Delete(csv)
                Assert.Contains("""001"";""NO_ALR PUMP"";""15.12.2026 17.35.46"";", text)
                Assert.Equal(640US, Register(642))
                Assert.Equal(CUShort(AscW("U") * 256 + AscW("P")), Register(1538))
                Assert.Equal(CUShort(AscW("P") * 256 + AscW("M")), Register(1539))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_SenderSevensPageTakesItsLimitsFromTheSenderTableRead()
        ' Senders 7 and 8's block: its mark at 1152, sender 7's first curve point 100.0 at 1160 (the range is 10% above the curve).
        Run(Marks.Concat({"1160=1000"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(110D, frm.NumUpDwn_HighAlrm_Snd7.Maximum)
            End Sub)
    End Sub

    ' Over TCP the device's IP address is the live link's address, so its group is locked as over SCADA.
    <Fact>
    Public Sub TcpConnect_LocksTheDeviceIpAddress()
        Run({},
            Sub(frm)
                frm.PollingTimer.Stop()
                Assert.False(frm.GrpBx_Cnfg_Comm_IPAdr.Enabled)
            End Sub)
    End Sub

    ' The SNMP user name "AB" read from the device (block at register 2048, register 2069) is saved in the .prm file two
    ' letters a word, the first in the low byte (buffer word 1941, after the three header words).
    <Fact>
    Public Sub SnmpUserName_IsSavedWithBothLetters()
        Dim file As String = DialogFile("D500MK2Snmp_" & Guid.NewGuid().ToString("N") & ".prm")
        Run(Marks.Concat({"2069=16961"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(languageDict("WriteOK"), Press(frm.Btn_WrToFile, file))
                frm.PollingTimer.Stop()
            End Sub)
        Dim saved As Byte() = IO.File.ReadAllBytes(file)
        IO.File.Delete(file)
        Assert.Equal(CUShort(AscW("B") * 256 + AscW("A")), BitConverter.ToUInt16(saved, 6 + 2 * 1941))
    End Sub

    ' An SNMP contact shorter than its two 16-letter fields is saved, padded with zeros (buffer word 2006).
    <Fact>
    Public Sub SnmpShortContact_IsSaved()
        Dim saved As Byte() = SavedFile(Marks, Sub(frm) frm.MskdTxtBx_Snmp_System_Contact.Text = "Jo")
        Assert.Equal(CUShort(AscW("o") * 256 + AscW("J")), BitConverter.ToUInt16(saved, 6 + 2 * 2006))
    End Sub

    ' The SNMP block's checksum (buffer word 1921) is saved: the byte sum of its words 2 to 127 (1922-2047), here with the user name "AB".
    <Fact>
    Public Sub SnmpBlockChecksum_IsSaved()
        Dim saved As Byte() = SavedFile(Marks.Concat({"2069=16961"}).ToArray(), Sub(frm)
                                                                               End Sub)
        Dim sum As Integer = Enumerable.Range(6 + 2 * 1922, 2 * 126).Sum(Function(k) CInt(saved(k)))
        Assert.True(sum >= AscW("A") + AscW("B"))
        Assert.Equal(CUShort(sum), BitConverter.ToUInt16(saved, 6 + 2 * 1921))
    End Sub

    ''' <summary>The .prm file the window saves after a read from the device and the change given.</summary>
    Private Function SavedFile(ByVal values As String(), ByVal change As Action(Of MainFrm_D500MK2)) As Byte()
        Dim file As String = DialogFile("D500MK2Snmp_" & Guid.NewGuid().ToString("N") & ".prm")
        Run(values,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                change(frm)
                Assert.Equal(languageDict("WriteOK"), Press(frm.Btn_WrToFile, file))
                frm.PollingTimer.Stop()
            End Sub)
        Dim saved As Byte() = IO.File.ReadAllBytes(file)
        IO.File.Delete(file)
        Return saved
    End Function

End Class
