Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D101's jobs, run against the device stand-in (type code 53505) and offline
' from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD101Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D101))
        RunOn(53505, values, job)
    End Sub

    ''' <summary>Runs a job that shows a dialog of type T modally; once it is on the screen, the user's part is played on it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal job As Action, ByVal user As Action(Of T))
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick, Sub()
                                  Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                  If dlg IsNot Nothing Then look.Stop() : user(dlg)
                              End Sub
        look.Start()
        Try
            job()
        Finally
            look.Stop()
        End Try
    End Sub

    ' The marks of the fifteen blocks a read takes (registers 128, 256, ... 1920) and the program
    ' block's LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly Marks() As String = Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").ToArray()
    Private ReadOnly ConfigValues() As String = Marks.Concat({"146=7"}).ToArray()

    <Fact>
    Public Sub Monitoring_ShowsTheGensetVoltage_AndTheTreeSwitchesPages()
        Run({"10246=2301", "10247=0", "10616=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                Assert.Contains("D101", frm.TlStrpLbl1_DeviceID.Text)
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                Assert.Equal("230.1", frm.Lbl_GnrlGens_Val_V_L1N.Text)
                Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Same(frm.TbPg_EngineScd, frm.TbCntrl_AllViewScd.TabPages(frm.TbCntrl_AllViewScd.SelectedIndex))
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsShutdownAlarm256()
        ' The shutdown alarm words start at 10504: word 15 bit 15 is alarm 256.
        Run({"10519=32768"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Alarm_Val_ShtDwn.Text <> "")
                Assert.Equal(ModBusRam.AlarmDefStr_D100(255).Trim() & vbCrLf, frm.Lbl_Alarm_Val_ShtDwn.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_AndWriteAChangeBack()
        Run(ConfigValues,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_TheGatewayBoxShowsTheGatewayBitNotGprs()
        ' The program block's flag words at 248 (bit 6: GPRS on) and 250 (bit 6: gateway, off).
        Run(Marks.Concat({"248=64", "250=0"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.True(frm.ChckBx_Cnfg_GprsEnb.Checked)
                Assert.False(frm.ChckBx_Cnfg_EthrntGtwyEnb.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub WriteToDevice_AShortApnKeepsTheSettingsAfterIt()
        ' The comm block's mark at 1024 (among the marks); the APN user name's first two bytes at 1107.
        Run(Marks,
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.MskdTxtBx_Cnfg_ApnNm.Text = "internet"
                frm.MskdTxtBx_Cnfg_ApnUsrNm.Text = "us"
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(&H7375US, Register(1107))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_TheWeeklySchedulerShowsTheHoursSet()
        ' The extra block's mark at 512 (among the marks); Monday's hours 0 to 15 at 546 (hours 0 and 15) and 16 to 23 at 547 (hours 16 and 18).
        Run(Marks.Concat({"546=32769", "547=5"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal({0, 15, 16, 18}, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedIndices.Cast(Of Integer)())
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D101Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(53505, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D101 = Connect(Of MainFrm_D101)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Press(frm.Btn_WrToFile, file)
            Assert.Equal(4106, New FileInfo(file).Length)
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Press(frm.Btn_RdFrmFile, file)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            frm.PollingTimer.Stop()
            Disconnect(frm, conn)

            Answering(file, Sub() conn.btn_Return.PerformClick())
            frm = Application.OpenForms.OfType(Of MainFrm_D101)().First()
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            IO.File.WriteAllBytes(file, New Byte(99) {})      ' a short file is refused
            Assert.Contains("File is wrong or corrupt!", Press(frm.Btn_RdFrmFile, file))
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
                Assert.Equal(256US, Register(8193))
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDeviceAndSavedToAFile()
        Dim csv As String = DialogFile("D101Events_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"3072=2048", "3075=4"},
                Sub(frm)
                    Press(frm.Btn_Scd_Evnt_Read)
                    Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                    Assert.Equal(400, rows.Count)
                    Assert.Contains(rows, Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                    Assert.True(frm.Btn_Scd_Evnt_Write.Enabled)
                    Assert.Equal("Write OK", Press(frm.Btn_Scd_Evnt_Write, csv))     ' one box: every cell of the grid was filled
                    Assert.Contains("POWER_ON", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Rst_GenkW)
                Press(frm.Btn_SetExportedKWh, "1234")
                Press(frm.btn_EngineRunHours_write, "4321")
                frm.PollingTimer.Stop()
                Assert.Equal(64US, Register(&H2004))
                Assert.Equal(&HAAAAUS, Register(8214))
                Assert.Equal(&HAAAAUS, Register(8216))
                Assert.Equal(4321US, Register(3072))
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
            End Sub)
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
    Public Sub ToolsMenu_AWrongPasswordKeepsProtection_BootModeOnlyOverUsb()
        Run({},
            Sub(frm)
                Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                Assert.False(frm.DisableTlStrpMnItm.Checked)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub SenderCurve_EditorOpensOnTheSendersTable()
        Run({},
            Sub(frm)
                Dim page As Integer = -1
                WhenShown(Of SenderChart_Glb)(Sub() frm.Btn_GrphEdit_Snd2.PerformClick(),
                                              Sub(editor)
                                                  page = editor.getSenderPgIdx
                                                  editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                              End Sub)
                Assert.Equal(1, page)
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsKeptForTheDevice()
        Dim picture As String = DialogFile("d101_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Run({},
            Sub(frm)
                WhenShown(Of frmLogo)(Sub() frm.UploadLogoToolStripMenuItem.PerformClick(),
                                      Sub(logo)
                                          logo.LoadLogoImage(picture)
                                          logo.Btn_Logo_OK.PerformClick()
                                      End Sub)
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d101_upload.lang")
        Dim saved As String = DialogFile("d101_saved.lang")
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
                Press(frm.ReadLanguageToolStripMenuItem)
                Press(frm.WriteLngToFileToolStripMenuItem, saved)
            End Sub)
        Dim back() As Byte = File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutBox_ExitClosesTheWindow()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                WhenShown(Of AboutFrm)(Sub() frm.AboutToolStripMenuItem.PerformClick(),
                                       Sub(about)
                                           shown = True
                                           about.Btn_About_OK.PerformClick()
                                       End Sub)
                Assert.True(shown)
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(MBVariable.AllLoopEnable)
                frm.PollingTimer.Stop()
                MBVariable.AllLoopEnable = True
            End Sub)
    End Sub

End Class
