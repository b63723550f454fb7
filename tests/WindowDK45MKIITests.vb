Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_DK45MKII's jobs, run against the device stand-in (type code 56390) as the
' connection window opens it, or offline from a .prm file it saved itself.
<Collection("Program")>
Public Class WindowDK45MKIITests

    ' The device ID the window's FindDevice reads (10379: ID, hardware, software version).
    Private Shared ReadOnly Device() As String = {"10379=56390", "10380=2", "10381=13"}

    ' Runs a job once the window has read the configuration on its first poll, on the Scada page (the
    ' window opens on the page last chosen).
    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_DK45MKII))
        RunOn(Of frmGlobalMain_DK45MKII)(56390, Device.Concat(values).ToArray(),
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Read Successfull")
                job(frm)
            End Sub)
    End Sub

    ' Clicks a button as a user does: first the pages it sits on are opened; its dialogs are answered (file name, OK), their texts handed back.
    Private Shared Function Press(ByVal b As Button, Optional ByVal file As String = Nothing) As String
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Pump(100)
        Return String.Join("|", Answering(file, AddressOf b.PerformClick))
    End Function

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurementsCountersAndAlarms_AndTheTreeSwitchesPages()
        Run({"10240=2301", "10252=5000", "10289=1234", "10261=1"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("50Hz", frm.Lbl_Mains_Val_Hz_NA.Text)
                Assert.Equal((123.4).ToString(), frm.UsrCnt_RunHour.CounterValue)
                Assert.Contains("High Voltage Alarm", frm.Lbl_Gnrl_Alarm_Val.Text)
                frm.TrVw_Scada.ExpandAll()
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Counters")
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceShowsInItsControls_AndAnEditIsWrittenBack()
        Run({"3=123", "2=1"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Dim word As DK_MultiControls.DK_NumericUpDown = Find(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word6")
                Dim modem As ComboBox = Find(Of ComboBox)(Find(Of Control)(frm, "CB_Cntrl_ModemSelection"), "cmBx_Parameters")
                Assert.Equal(123, word.ReadValue)
                Assert.Equal(1, modem.SelectedIndex)
                word.ReadValue = 456
                modem.SelectedIndex = 0
                Press(frm.Btn_WrToDev)
                Assert.Equal(456US, Register(3))
                Assert.Equal(0US, Register(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainAndOffline()
        Dim prm As String = DialogFile("DK45MKII_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"3=123"},
                Sub(frm)
                    Dim word As DK_MultiControls.DK_NumericUpDown = Find(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word6")
                    word.ReadValue = 789
                    Assert.Equal("Write OK!", Press(frm.Btn_WrToFile, prm))
                    word.ReadValue = 1
                    Assert.Equal("Read OK!", Press(frm.Btn_RdFrmFile, prm))
                    Assert.Equal(789, word.ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Pump(500)
            Dim offline As frmGlobalMain_DK45MKII = Application.OpenForms.OfType(Of frmGlobalMain_DK45MKII)().Single()
            Assert.Equal(789, Find(Of DK_MultiControls.DK_NumericUpDown)(offline, "NUD_Cntrl_Word6").ReadValue)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumOrOfAnotherDeviceIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim frm As New frmGlobalMain_DK45MKII
            MBVariable.DevTypInfo(0) = &HDC46
            Assert.True(frm.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = frm.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            MBVariable.DevTypInfo(0) = &HD411
            Assert.True(frm.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Assert.Single(MessagesDuring(Sub() loaded = frm.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            frm.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                ' Left and Right are hidden on this device's panel (designer).
                For Each key In {Tuple.Create(frm.Btn_Pnl_Up, 4608US), Tuple.Create(frm.Btn_Pnl_Down, 5120US),
                                 Tuple.Create(frm.Btn_Pnl_Run, 4112US), Tuple.Create(frm.Btn_Pnl_Stop, 4097US)}
                    Press(key.Item1)
                    Assert.Equal(key.Item2, Register(8193))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim csv As String = DialogFile("DK45MKII_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            ' Newest record 1: a high voltage alarm with V1 = 230.1 V.
            Run({"10392=1", "2050=0", "2058=2301"},
                Sub(frm)
                    Press(frm.Btn_ReadEventLogFromDevice)
                    Dim rows = frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                    Assert.Single(rows)
                    Assert.Equal("High Voltage Alarm", rows(0).Cells(3).Value)
                    Assert.Equal("Write OK!", Press(frm.Btn_WriteEventsToFile, csv))
                    Assert.Contains("230.1V", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Monitoring_ANegativeTemperatureShowsBelowZero()
        ' Sensor 1 temperature (register 10280) holds the word 65535, that is -1.
        Run({"10280=65535"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_C_T1.Text.StartsWith("-"))
                Assert.Equal("-1°C", frm.Lbl_Mains_Val_C_T1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EventLog_ARecordWithANegativeTemperatureIsListed()
        ' Newest record 1, its sensor 1 temperature (record word 18) the word 65535, that is -1.
        Run({"10392=1", "2050=0", "2066=65535"},
            Sub(frm)
                Press(frm.Btn_ReadEventLogFromDevice)
                Assert.Single(frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ResetsAreSentToTheDevice()
        Run({},
            Sub(frm)
                Press(frm.Btn_Counters_ServA_Reset)
                Assert.Equal(2US, Register(8197))
                Press(frm.Btn_Counters_ServicesAll_Reset)
                Assert.Equal(1US, Register(8197))
                Press(frm.Btn_Counters_MotorStarHour_Reset)
                Assert.Equal(4US, Register(8196))
                Press(frm.Btn_Counters_RunHour_Reset)
                Assert.Equal(1US, Register(8196))
            End Sub)
    End Sub

    ' A language file as the window reads it: three header words, 16384 words, their sum.
    Private Shared Sub LanguageFile(ByVal file As String, ByVal length As Integer)
        Using w As New BinaryWriter(IO.File.Create(file))
            Dim sum As UInteger = 0
            For i As Integer = 0 To length - 1
                Dim word As UShort = CUShort(i Mod 1000)
                w.Write(word)
                sum += word
            Next
            w.Write(sum)
        End Using
    End Sub

    <Fact>
    Public Sub Language_UploadedToTheDeviceBlockByBlock_AndAWrongFileRefused()
        Dim lang As String = DialogFile("DK45MKII_" & Guid.NewGuid().ToString("N") & ".lang")
        Try
            Run({},
                Sub(frm)
                    LanguageFile(lang, 3 + 16384)
                    Answering(lang, Sub() frm.UploadLanguageToolStripMenuItem.PerformClick())
                    Assert.Equal(CUShort(4 + 7), Register(&H2006))            ' the last of the eight blocks flashed
                    Assert.Equal(CUShort((3 + 7 * 2048) Mod 1000), Register(&HC00))
                    LanguageFile(lang, 100)
                    Assert.Equal("File is wrong or corrupt!", String.Join("|", Answering(lang, Sub() frm.UploadLanguageToolStripMenuItem.PerformClick())))
                End Sub)
        Finally
            File.Delete(lang)
        End Try
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureIsKeptForTheDevice()
        Dim picture As String = DialogFile("DK45MKII_logo.png")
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
                                          Dim dlg As frmLogo = Application.OpenForms.OfType(Of frmLogo)().FirstOrDefault(Function(f) f.Visible)
                                          If dlg Is Nothing Then Return
                                          look.Stop()
                                          dlg.LoadLogoImage(picture)
                                          dlg.Btn_Logo_OK.PerformClick()
                                      End Sub
                look.Start()
                frm.UploadLogoToolStripMenuItem.PerformClick()
                look.Stop()
                Assert.Equal(DialogResult.OK, MBVariable.FrmLogo.DialogResult)
                Assert.Equal(CByte(&HFF), MBVariable.FrmLogo.Logo.GLCD_MEMORY.MemBuff(7, 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub Clock_SetFromTheUsersDateAndTime_AndShownFromTheDevice()
        Run({"5124=9", "5125=8", "5126=7"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Time_Val_Hour.Text = "9")
                Assert.Equal("8", frm.Lbl_Time_Val_Min.Text)
                frm.RdBtn_Cnfg_MdUsrTm.Checked = True
                frm.DtTmPckr_Cnfg_MdDate.Value = New Date(2026, 3, 4)
                frm.DtTmPckr_Cnfg_MdTime.Value = New Date(2026, 3, 4, 5, 6, 7)
                Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                Assert.Equal({26US, 3US, 4US, 3US, 5US, 6US, 7US}, Enumerable.Range(&H1400, 7).Select(Function(a) Register(a)).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOverUsbOnlyNotOverTcpIp()
        Run({}, Sub(frm) Assert.False(frm.BtMdTlStrpMnItm.Enabled))
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutWindow()
        Run({},
            Sub(frm)
                Dim shown As Boolean = False
                Dim closer As New Timer With {.Interval = 300}
                AddHandler closer.Tick, Sub()
                                            For Each f As Form In Application.OpenForms.OfType(Of AboutFrm)().ToList()
                                                shown = True
                                                f.Close()
                                            Next
                                        End Sub
                closer.Start()
                frm.AboutToolStripMenuItem.PerformClick()
                closer.Stop()
                Assert.True(shown)
            End Sub)
    End Sub

End Class
