Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D470's jobs, run against the device stand-in (type code &HD470 = 54384).
<Collection("Program")>
Public Class WindowD470Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D470))
        RunOn(Of MainFrm_D470)(54384, values,
                               Sub(frm)
                                   job(frm)
                                   WaitUntil(Function() Not frm.RequestPending)
                                   frm.PollingTimer.Stop()
                               End Sub)
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Run({},
            Sub(frm)
                Assert.Equal(2, frm.DeviceType)
                Assert.StartsWith("Device ID: D470", frm.TlStrpLbl1_DeviceID.Text)
                Assert.True(frm.PollingTimer.Enabled)
            End Sub)
    End Sub

    ' Input L1-N 230.5 V (&H2800, two words), the frequency 50.0 Hz (value 52, &H2868), the second
    ' and the top (32nd) input on (&H28D0), shutdown alarm bit 3 (&H28D4), warning bit 1 (alarm
    ' word 4), 1234 work hours (&H2EFE).
    <Fact>
    Public Sub Monitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        Run({"10240=2305", "10344=500", "10448=2", "10449=32768", "10452=8", "10456=2", "12030=1234"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Mains_Val_V_L1N.Text)
                Assert.Equal("50.0", frm.Lbl_Mains_Val_Hz_NA.Text)
                Assert.Equal(1US, frm.DigINSts(1))
                Assert.Equal("3", frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
                Assert.Equal("1", frm.Lbl_Alarm_Val_Wrn.Text.Trim())
                Assert.Equal("1234", frm.Lbl_Cntrs_EngRunHr_Val.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                ' Configuration group 6, "Digital Outputs" as the language code names it, opens the outputs page.
                frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(6)
                Assert.True(frm.TbCntrl_DigOUTCnfg.Visible)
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
                Assert.Equal("", Press(frm.Btn_WrToDev))
                Assert.Equal(4US, Register(146))
            End Sub)
    End Sub

    ' The electrical block (at 256): frequency low and high limits and alarm time (SRegParam 22 to 24,
    ' 296 to 298), the connection type (SRegParam 56, 330); the engine block's THD flags (SRegParam 56, 458).
    <Fact>
    Public Sub WriteBack_KeepsTheFrequencyAlarmTimeConnectionTypeAndThdFlags()
        Run(ConfigValues.Concat({"296=45", "297=55", "298=5", "330=1"}).ToArray(),
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NumUpDwn_Cnfg_Elc_FreqAlrmTime1.Value = 7
                frm.ChckBx_Elc_THDVAlrmLock.Checked = True
                Assert.Equal("", Press(frm.Btn_WrToDev))
                Assert.Equal(7US, Register(298))
                Assert.Equal(1US, Register(330))
                Assert.Equal(2US Or 16US, Register(458))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("D470Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(54384, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D470 = Connect(Of MainFrm_D470)(port, conn)
            Press(frm.Btn_RdFrmDev)
            Assert.Equal("Write OK", Press(frm.Btn_WrToFile, file))
            Assert.True(IO.File.Exists(file))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Assert.Equal("Read OK!", Press(frm.Btn_RdFrmFile, file))
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            ' Offline: the device gone and the window's polling stopped, the file opens in the window.
            WaitUntil(Function() Not frm.RequestPending)
            frm.PollingTimer.Stop()
            frm.ScadaStop()
            device.Kill()
            MBVariable.ConnectStatus = False
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Assert.Equal("Read OK!", Answering(file, Sub() frm.Btn_RdFrmFile.PerformClick()).Single())
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToFile.Enabled)
            Disconnect(frm, conn)
            conn.Dispose()
        Finally
            If Not device.HasExited Then device.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Pnl_Up)
                Assert.Equal(4608US, Register(8193))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetOnTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Rst_DigInImpact2)
                Assert.Equal(32US, Register(8196))
                Press(frm.Btn_Rst_GnrlSrvToHr1)
                Assert.Equal(16US, Register(8197))
            End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        Run({"12660=4"},
            Sub(frm)
                Press(frm.Btn_UserOutputs_3)
                Assert.Equal(3US Or 32768US, Register(8226))    ' relay 3 with the state it was read in
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        Run({"3072=2048", "3075=4"},
            Sub(frm)
                Press(frm.Btn_Scd_Evnt_Read)
                Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                Assert.NotEmpty(rows)
                Dim csv As String = DialogFile("d470_" & Guid.NewGuid().ToString("N") & ".csv")
                Press(frm.Btn_Scd_Evnt_Write, csv)
                Assert.True(File.Exists(csv))
                File.Delete(csv)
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
                Assert.Equal(20.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub Clock_IsSetFromThePcTime()
        Run({},
            Sub(frm)
                frm.RdBtn_Cnfg_MdPcTm.Checked = True
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                Assert.Equal(CUShort(Date.Now.Year - 2000), Register(&H1400))
                Assert.Equal(CUShort(Date.Now.Month), Register(&H1401))
            End Sub)
    End Sub

    ''' <summary>Plays the user's part on the first visible window of type T that a job shows modally.</summary>
    Private Shared Sub OnShown(Of T As Form)(ByVal job As Action, ByVal user As Action(Of T))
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

    <Fact>
    Public Sub ModeMenu_RefusesAWrongPassword_AndBootModeIsNotSentOverTcp()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True
        Try
            Run({},
                Sub(frm)
                    Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                    Assert.False(frm.DisableTlStrpMnItm.Checked)
                    Assert.False(frm.CnfgModeEnable)
                    ' Boot mode goes over USB only: over TCP/IP the menu item is off and a click sends nothing.
                    Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                    Assert.Empty(Answering("", Sub()
                                                   frm.BtMdTlStrpMnItm.PerformClick()
                                                   Pump(1000)
                                               End Sub))
                End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

    <Fact>
    Public Sub SenderCurveEditor_OpensOnTheSendersOwnCurve()
        Run({},
            Sub(frm)
                Dim page As Integer = -1
                OnShown(Of SenderChart_Glb)(Sub() frm.Btn_GrphEdit_Snd3.PerformClick(),
                                            Sub(editor)
                                                page = editor.getSenderPgIdx
                                                Assert.Same(frm.SndTable, editor.getSetSenderTable)
                                                editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                            End Sub)
                Assert.Equal(2, page)
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsWhatTheWindowKeepsForTheDevice()
        Dim picture As String = DialogFile("d470_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Run({},
            Sub(frm)
                OnShown(Of frmLogo)(Sub() frm.UploadLogoToolStripMenuItem.PerformClick(),
                                    Sub(logo)
                                        logo.LoadLogoImage(picture)
                                        logo.Btn_Logo_OK.PerformClick()
                                    End Sub)
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
                Assert.Equal(CByte(0), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 100))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d470_upload.lang")
        Dim saved As String = DialogFile("d470_saved.lang")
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
    Public Sub About_ShowsTheAboutBox_ExitClosesTheWindow()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                OnShown(Of AboutFrm)(Sub() frm.AboutToolStripMenuItem.PerformClick(),
                                     Sub(about)
                                         shown = True
                                         about.Btn_About_OK.PerformClick()
                                     End Sub)
                Assert.True(shown)
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.True(frm.IsDisposed)
                Assert.False(MBVariable.AllLoopEnable)
                MBVariable.AllLoopEnable = True
            End Sub)
    End Sub

End Class
