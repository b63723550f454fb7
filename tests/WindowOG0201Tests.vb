Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_OG0201's jobs, run against the device stand-in (type code 54273) and
' offline from a .prm file it saved itself.
<Collection("Program")>
Public Class WindowOG0201Tests

    ' The device's type code where the window looks for it (20603), the voltage transformer 400/400 V
    ' and the current transformer 5/5 A (registers 1035 to 1038), two inputs and two outputs (20588,
    ' 20589) with both matrix rows enabled (5056).
    Private Shared ReadOnly Device() As String = {"20603=54273", "1035=400", "1036=400", "1037=5", "1038=1", "20588=2", "20589=2", "5056=3"}

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_OG0201))
        ' The window opens on the page it was left on (a setting); the tests start on the Scada page.
        RunOn(Of frmGlobalMain_OG0201)(54273, Device.Concat(values).ToArray(), Sub(frm)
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

    Private Shared Function Parameter(Of T As Control)(ByVal frm As frmGlobalMain_OG0201, ByVal name As String) As T
        Return Find(Of T)(frm.Pnl_Main, name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsAlarmsAndCounters_TheTreeSwitchesPages()
        ' L1 voltage 230.1 V, L1 current 12.3 A, the first alarm bit, 1234.5 kWh imported.
        Run({"20480=2301", "20486=123", "20576=1", "12288=12345"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = (230.1).ToString() & "V")
                Assert.Equal((12.3).ToString() & "A", frm.Lbl_Mains_Val_A_I1.Text)
                Assert.Equal("Phase Over Current", frm.Lbl_Alarm_Val_Alarm.Text.Trim())
                Assert.Equal((1234.5).ToString(), frm.UsrCnt_kWhImp_1.CounterValue)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(2)
                Assert.Equal("Counters", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EventLog_ANegativePowerIsRead_LedsKeepTheirPlaces()
        ' Every record: an alarm event, L1 active power -1 (word 45), leds 1 and 9 lit (word 8).
        Run({"5123=1", "5165=65535", "5128=257"},
            Sub(frm)
                Assert.Empty(MessagesDuring(Sub() Click(frm.Btn_ReadEventLogFromDevice)))
                Assert.Equal("Event Read Finished", frm.TlStrp_ReadState.Text)
                Dim record As DataRow = frm.EventsDataSet.Tables(0).Rows(0)
                Assert.StartsWith("P1 :-", CStr(record(8)))
                Assert.EndsWith("Led :00100000001", CStr(record(16)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceEditedAndWrittenBack()
        ' Registers 65 and 67 (bytes 130 and 134 of the device file's rows) and parameter group B
        ' (register 75).
        Run({"65=42", "67=7", "75=1"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                Click(frm.Btn_RdFrmDev)
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Dim cc As DK_MultiControls.DK_ComboControl = Parameter(Of DK_MultiControls.DK_ComboControl)(frm, "CC_Cntrl_Word130")
                Assert.Equal(42, cc.ReadValue)
                Assert.Equal(7, Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word134").ReadValue)
                Dim group As DK_MultiControls.DK_ComboBox_Std = Parameter(Of DK_MultiControls.DK_ComboBox_Std)(frm, "CB_Cntrl_ActiveParamGroup")
                Assert.Equal(1, group.ReadValue)
                cc.ReadValue = 99
                group.ReadValue = 2
                Click(frm.Btn_WrToDev)
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({99US, 7US, 2US}, {Register(65), Register(67), Register(75)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("wog0201_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"65=5"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    Click(frm.Btn_RdFrmDev)
                    Dim cc As DK_MultiControls.DK_ComboControl = Parameter(Of DK_MultiControls.DK_ComboControl)(frm, "CC_Cntrl_Word130")
                    cc.ReadValue = 9

                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(frm.Btn_WrToFile)))
                    cc.ReadValue = 1
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() Click(frm.Btn_RdFrmFile)))
                    Assert.Equal(9, cc.ReadValue)
                End Sub)
            ' As a freshly started program has it: no device's type words read.
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_OG0201 = Application.OpenForms.OfType(Of frmGlobalMain_OG0201)().Single()
            offline.Main_TabLeft.SelectedIndex = 1
            Assert.Equal(9, Parameter(Of DK_MultiControls.DK_ComboControl)(offline, "CC_Cntrl_Word130").ReadValue)
            Assert.True(offline.Btn_WrToFile.Enabled)
            ' Saved again, the file keeps the type word that the connection window opens it by.
            File.Delete(prm)
            Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(offline.Btn_WrToFile)))
            Assert.Equal(54273US, BitConverter.ToUInt16(File.ReadAllBytes(prm), 0))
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
            Dim w As New frmGlobalMain_OG0201
            Assert.True(w.PrmtrsSaveToPrm(prm, New UShort(99) {}))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            Assert.Equal(232, bytes.Length)
            bytes(100) = CByte(bytes(100) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New UShort(99) {})))
            Assert.False(loaded)
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        ' Every record the stand-in pages in is an alarm event (word 3: code 1, argument 0).
        Dim csv As String = DialogFile("wog0201_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"5123=1"},
                Sub(frm)
                    Click(frm.Btn_ReadEventLogFromDevice)
                    Assert.Equal("Event Read Finished", frm.TlStrp_ReadState.Text)
                    Assert.Equal(1024, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    frm.Tmr_Scada.Stop()
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub() Click(frm.Btn_WriteEventsToFile)))
                    Assert.Contains("Phase Over Current", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub ModeMenu_AWrongPasswordIsRefused_BootModeIsNotOfferedOverTcp_RestartWritesItsCommand()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                frm.EnableTlStrpMnItm.Checked = True
                frm.DisableTlStrpMnItm.Checked = False
                Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                Assert.False(frm.DisableTlStrpMnItm.Checked)
                frm.EnableTlStrpMnItm.Checked = False
                Answering("not-the-password", Sub() frm.EnableTlStrpMnItm.PerformClick())
                Assert.False(frm.EnableTlStrpMnItm.Checked)
                Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                Assert.Single(Answering("", Sub() frm.RestartDeviceToolStripMenuItem.PerformClick()))
                ' The window closes and the program counts the link as lost; the stand-in holds the command.
                Assert.True(frm.IsDisposed)
                Assert.False(MBVariable.ConnectStatus)
                MBVariable.ConnectStatus = True
                Assert.Equal(9876US, Register(16398))
                For Each conn As frmMainConnection In Application.OpenForms.OfType(Of frmMainConnection)()
                    conn.Btn_Disconnect.Enabled = True
                Next
            End Sub)
        Global.My.Settings.UsrSt_PassEnb = setting
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutBox()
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
            End Sub)
    End Sub

    <Fact>
    Public Sub Matrix_ReadShowsTheDevicesMarks_ClearEmptiesTheScreen_WriteSendsThemBack()
        ' Output 1's word: input 1 drives it (bit 0).
        Run({"4416=1"},
            Sub(frm)
                Click(frm.BtnReadMatrix)
                Assert.Equal("▪", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                Click(frm.BtnClearScreen)
                Assert.Equal("", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                frm.DataGrid_Matix.Rows(1).Cells(0).Value = "▪"
                Click(frm.BtnWriteMatrix)
                Assert.Equal({2US, 0US}, {Register(4416), Register(4417)})
            End Sub)
    End Sub

    <Fact>
    Public Sub Matrix_AParameterFileReplacesTheMarksOnTheScreen()
        Dim prm As String = DialogFile("wog0201_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({},
                Sub(frm)
                    Click(frm.Btn_RdFrmDev)
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() Click(frm.Btn_WrToFile)))
                    ' Marked after the save: input 1 drives output 1.
                    frm.DataGrid_Matix.Rows(0).Cells(0).Value = "▪"
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() Click(frm.Btn_RdFrmFile)))
                    Assert.Equal("", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                End Sub)
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub Monitoring_AZeroVoltageTransformerSecondaryStillShowsTheCurrent()
        ' A voltage transformer left unset: its secondary (register 1036) reads 0.
        Run({"1036=0", "20486=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_A_I1.Text = (12.3).ToString() & "A")
                Assert.Equal((12.3).ToString() & "A", frm.Lbl_Mains_Val_A_I1.Text)
            End Sub)
    End Sub

End Class
