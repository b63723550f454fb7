Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_DK70's jobs, run against the device stand-in (type code 56432, &HDC70,
' the one its connect routine enables the window for) and offline from a .prm file it saved itself.
<Collection("Program")>
Public Class WindowDK70Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_DK70))
        ' The window opens on the page it was left on (a setting); the tests start on the Scada page.
        RunOn(Of frmGlobalMain_DK70)(56432, values, Sub(frm)
                                                        frm.Main_TabLeft.SelectedIndex = 0
                                                        job(frm)
                                                    End Sub)
    End Sub

    ' The window's buttons sit on tab pages: a user opens the pages first, then clicks.
    Private Shared Sub Click(ByVal b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.PerformClick()
    End Sub

    Private Shared Function Parameter(Of T As Control)(ByVal frm As frmGlobalMain_DK70, ByVal name As String) As T
        Return Find(Of T)(frm.Pnl_Main, name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsAlarmsCountersAndTheClock_TheTreeSwitchesPages()
        ' L1 voltage 230.1 V, L1 current 12.3 A, the first alarm bit, 1234 run hours, hour 13 on the clock.
        Run({"10240=2301", "10252=123", "10433=1", "10589=1234", "5124=13"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = (230.1).ToString() & "V")
                Assert.Equal((12.3).ToString() & "A", frm.Lbl_Mains_Val_A_L1.Text)
                Assert.Equal("High Voltage Alarm", frm.Lbl_Alarm_Val_Alarm.Text.Trim())
                Assert.Equal((123.4).ToString("0.0"), frm.UsrCnt_RunHour.CounterValue)
                Assert.Equal("13", frm.Lbl_Time_Val_Hour.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(6)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheAverageCurrent()
        ' The average current sits at offset 67 of the mains block (register 10307): 12.3 A.
        Run({"10307=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_I_CurrAvg.Text = (12.3).ToString() & "A")
                Assert.Equal((12.3).ToString() & "A", frm.Lbl_Mains_Val_I_CurrAvg.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceEditedAndWrittenBack()
        ' The page's first parameter sits on register 128, the first one the window writes.
        Run({"128=42", "130=7"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                Click(frm.Btn_RdFrmDev)
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Dim cc As DK_MultiControls.DK_ComboControl3 = Parameter(Of DK_MultiControls.DK_ComboControl3)(frm, "CBK_Cntrl_Word256")
                Assert.Equal(42, cc.ReadValue)
                Assert.Equal(7, Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word260").ReadValue)
                cc.ReadValue = 99
                Click(frm.Btn_WrToDev)
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({99US, 7US}, {Register(128), Register(130)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("wdk70_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"128=5"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    Click(frm.Btn_RdFrmDev)
                    Dim cc As DK_MultiControls.DK_ComboControl3 = Parameter(Of DK_MultiControls.DK_ComboControl3)(frm, "CBK_Cntrl_Word256")
                    cc.ReadValue = 9
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(frm.Btn_WrToFile)))
                    Assert.Equal(4106, New FileInfo(prm).Length)
                    cc.ReadValue = 1
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() Click(frm.Btn_RdFrmFile)))
                    Assert.Equal(9, cc.ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_DK70 = Application.OpenForms.OfType(Of frmGlobalMain_DK70)().Single()
            Assert.Equal(9, Parameter(Of DK_MultiControls.DK_ComboControl3)(offline, "CBK_Cntrl_Word256").ReadValue)
            Assert.True(offline.Btn_WrToFile.Enabled)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim w As New frmGlobalMain_DK70
            MBVariable.DevTypInfo(0) = 56432
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = frmGlobalMain_DK70.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            Assert.Equal(0US, MBVariable.DevTypInfo(0))
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub FrontPanelKeys_SendTheirKeyCodes()
        Run({},
            Sub(frm)
                Dim sent As New List(Of UShort)
                For Each key As Button In {frm.Btn_Pnl_Up, frm.Btn_Pnl_Left, frm.Btn_Pnl_Down, frm.Btn_Pnl_Right, frm.Btn_Pnl_Run, frm.Btn_Pnl_Stop}
                    Click(key)
                    sent.Add(Register(8193))
                Next
                Assert.Equal({4608US, 4352US, 5120US, 4224US, 4112US, 4097US}, sent)
            End Sub)
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        ' Four records in the log; every record of the stand-in's pages holds alarm bit 1 (low voltage).
        Dim csv As String = DialogFile("wdk70_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"10562=4", "3078=2"},
                Sub(frm)
                    Click(frm.Btn_ReadEventLogFromDevice)
                    Assert.Equal("Event Read Finished", frm.TlStrp_ReadState.Text)
                    Assert.Equal(4, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub() Click(frm.Btn_WriteEventsToFile)))
                    Assert.Contains("Low Voltage Alarm", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_EachResetWritesItsBitOnceConfirmed()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()   ' its polls would otherwise run inside the confirmations' message loops
                Dim services As New List(Of UShort)
                For Each b As Button In {frm.Btn_Counters_ServA_Reset, frm.Btn_Counters_ServB_Reset, frm.Btn_Counters_ServC_Reset, frm.Btn_Counters_ServD_Reset, frm.Btn_Counters_ServE_Reset, frm.Btn_Counters_ServicesAll_Reset}
                    Assert.Single(Answering("", Sub() Click(b)))
                    services.Add(Register(8197))
                Next
                Dim hours As New List(Of UShort)
                For Each b As Button In {frm.Btn_Counters_RunHour_Reset, frm.Btn_Counters_LoadHour_Reset, frm.Btn_Counters_MotorStarHour_Reset, frm.Btn_Counters_FanStarHour_Reset}
                    Assert.Single(Answering("", Sub() Click(b)))
                    hours.Add(Register(8196))
                Next
                Assert.Equal({2US, 4US, 8US, 16US, 32US, 1US}, services)
                Assert.Equal({32US, 128US, 256US, 512US}, hours)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ACancelledResetWritesNothing()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                Dim said As List(Of String) = MessagesDuring(Sub() Click(frm.Btn_Counters_ServicesAll_Reset))
                Assert.Equal({"All Services Counter Reset"}, said)
                Assert.Equal(0US, Register(8197))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFile()
        Dim upload As String = DialogFile("wdk70_upload.lang")
        Run({},
            Sub(frm)
                ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum.
                Using w As New BinaryWriter(File.Create(upload))
                    Dim sum As UInteger = 0
                    For i = 0 To 16386
                        Dim word As UShort = If(i < 3, CUShort(0), CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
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
                Assert.Equal(CUShort(7 * 4096 + 5), Register(&HC00 + 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub Clock_ReadOnTheTimerAndSetFromTheChosenTime()
        Run({"5125=42"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Time_Val_Min.Text = "42")
                frm.RdBtn_Cnfg_MdUsrTm.Checked = True
                frm.DtTmPckr_Cnfg_MdDate.Value = New Date(2024, 5, 6)
                frm.DtTmPckr_Cnfg_MdTime.Value = New Date(2024, 5, 6, 7, 8, 9)
                Click(frm.Btn_Cnfg_Mdl_TimeAdj)
                Assert.Equal({24US, 5US, 6US, 1US, 7US, 8US, 9US}, Enumerable.Range(5120, 7).Select(Function(a) Register(a)).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOverUsbOnlyNotOverTcpIp()
        Run({},
            Sub(frm)
                Assert.Equal("Device ID: DK70 - HW Ver: 0.0 - SW Ver: 0.0", frm.TlStrpLbl1_DeviceID.Text)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
            End Sub)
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
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadLogo_OK_WritesThePackedPictureToItsDisplayBuffer()
        Dim picture As String = WindowD500Tests.LogoPicture("dk70_upload_logo.png")
        Run({},
            Sub(frm)
                WindowD500DialogTests.WhenShown(Of frmLogo)(Sub() frm.UploadLogoToolStripMenuItem.PerformClick(),
                                                            Sub(logo)
                                                                logo.LoadLogoImage(picture)
                                                                logo.Btn_Logo_OK.PerformClick()
                                                            End Sub)
                frm.Tmr_Scada.Stop()
                Assert.Equal(WindowD500Tests.PackedWords(), Enumerable.Range(0, 512).Select(Function(i) CInt(Register(&H29D0 + i))).ToArray())
            End Sub)
    End Sub

    ' The sender editor on a temperature page (0): an X raised to 40000, which the editor allows
    ' and OK stores, opens again with its table built.
    <Fact>
    Public Sub SenderEditor_AnXAbove32767OpensAgain()
        InitializeProgram()
        Dim table(8, 15, 1) As Double
        For k = 0 To 15
            table(0, k, 0) = 100 * (k + 1)
            table(0, k, 1) = 10 * k
        Next
        Using editor As New SenderChart_Glb_DK70
            editor.getSetSenderTable = table
            editor.Show()
            CType(editor.TblLytPnl_SndChrt.GetControlFromPosition(1, 16), NumericUpDown).Value = 40000
            editor.Btn_Snd1Chrt_OK.PerformClick()
        End Using
        Assert.Equal(40000.0, table(0, 15, 0))
        Using editor As New SenderChart_Glb_DK70
            editor.getSetSenderTable = table
            Assert.Empty(MessagesDuring(Sub() editor.Show()))
            Assert.Equal(40000D, CType(editor.TblLytPnl_SndChrt.GetControlFromPosition(1, 16), NumericUpDown).Value)
        End Using
    End Sub

End Class
