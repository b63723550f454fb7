Imports System.IO
Imports System.Reflection
Imports D9001D
Imports DK_MultiControls
Imports Xunit

' frmGlobalMain_409Pro's jobs, run against the device stand-in (type code 54281) as the
' connection window opens it, and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class Window409ProTests

    ' The window's own device check reads &H516A (20842) for "D409"; registers 69 and 70 hold the
    ' current and voltage transformer ratios (configuration bytes 138 and 140).
    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_409Pro))
        RunOn(54281, {"20842=54281"}.Concat(values).ToArray(), job)
    End Sub

    ' Opens a page of the Scada tree as a user does (the window opens on the left tab last used):
    ' General, Digital IO, Scope, Harmonics, Alarms, Counters, Event Log, Data Log.
    Private Shared Sub Open(ByVal frm As frmGlobalMain_409Pro, ByVal page As Integer)
        frm.Main_TabLeft.SelectedIndex = 0
        frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(page)
        Pump(100)
    End Sub

    Private Shared Function CtRatio(ByVal frm As frmGlobalMain_409Pro) As DK_NumericUpDown
        Return Find(Of DK_NumericUpDown)(frm, "NC_CT_Ratio")
    End Function

    <Fact>
    Public Sub Monitoring_ShowsMeasurementsAndAlarms_TheTreeSwitchesPages()
        Run({"20480=2301", "20492=123", "21362=1", "12288=5000"},
            Sub(frm)
                Open(frm, 0)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("12.3A", frm.Lbl_Mains_Val_A_I1.Text)
                Assert.Equal("High Voltage" & vbCrLf, frm.Lbl_Alarm_Val_Alarm.Text)
                Open(frm, 5)
                Assert.Same(frm.TabPg_Counters, frm.Tab_Scada.SelectedTab)
                Assert.Equal("500", frm.UsrCnt_kWhImp_1.CounterValue)
            End Sub)
    End Sub

    <Fact>
    Public Sub Monitoring_NegativeReactivePowerIsShownSigned()
        ' Reactive power -10 on the first phase (two registers), frequency 50.00 Hz after it.
        Run({"20510=65526", "20511=65535", "20530=5000"},
            Sub(frm)
                Open(frm, 0)
                WaitUntil(Function() frm.Lbl_Mains_Val_Hz_NA.Text.StartsWith("50"))
                Assert.Equal("-0.1kVAr", frm.Lbl_Mains_Val_kVAr_V1.Text)
                Assert.StartsWith("50", frm.Lbl_Mains_Val_Hz_NA.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        Run({"69=50"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal(50, CtRatio(frm).ReadValue)
                CtRatio(frm).ReadValue = 60
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal(60US, Register(69))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("w409_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"69=50"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    frm.Btn_RdFrmDev.PerformClick()
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() frm.Btn_WrToFile.PerformClick()))
                    CtRatio(frm).ReadValue = 7
                    Assert.Equal({"Read OK!"}, Answering(prm, Sub() frm.Btn_RdFrmFile.PerformClick()))
                    Assert.Equal(50, CtRatio(frm).ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Pump(500)
            Dim offline As frmGlobalMain_409Pro = Application.OpenForms.OfType(Of frmGlobalMain_409Pro)().Single()
            Assert.Equal(50, CtRatio(offline).ReadValue)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Dim w As New frmGlobalMain_409Pro
        Try
            MBVariable.DevTypInfo(0) = &HD409
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
        Finally
            w.Dispose()
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim csv As String = DialogFile("w409_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            ' Every slot answers a Periodic record (event code 36) with V1 = 231.0 V (record word 6).
            Run({"4098=36", "4102=2310"},
                Sub(frm)
                    Open(frm, 6)
                    frm.Btn_ReadEventLogFromDevice.PerformClick()
                    WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                    Assert.Equal(250, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Answering(csv, Sub()
                                       frm.Btn_WriteEventsToFile.PerformClick()
                                       WaitUntil(Function() File.Exists(csv) AndAlso File.ReadAllText(csv).Contains("Periodic"))
                                   End Sub)
                    Assert.Contains("Periodic", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_SetAValueAndResetTheMinimumsAndMaximums()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                Open(frm, 5)
                Assert.Equal({"Counter Value Succesfully Updated"}, Answering("1234", Sub() frm.Btn_Counters_kWImp1_Set.PerformClick()))
                Assert.Equal({12340US, 0US, &HAAAAUS}, {Register(4096), Register(4097), Register(16392)})
                frm.TabCnt_Counters.SelectedTab = frm.TabPg_Mins
                Assert.Contains("All Counters Succesfully Reset", Answering("", Sub() frm.Btn_Reset_MinCounters.PerformClick()))
                Assert.Equal(106US, Register(16387))
                Assert.Contains("All Counters Succesfully Reset", Answering("", Sub() frm.Btn_Reset_MaxCounters.PerformClick()))
                Assert.Equal(121US, Register(16387))
            End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ANonNumericValueIsNotWritten()
        Run({},
            Sub(frm)
                Open(frm, 5)
                Assert.Equal({"Non Numeric Value Typed"}, Answering("abc", Sub() frm.Btn_Counters_kVArCap2_Set.PerformClick()))
                Assert.Equal(0US, Register(16400))
            End Sub)
    End Sub

    <Fact>
    Public Sub Scope_ScaledColouredAndTheCheckedChannelDrawnFromTheDevice()
        Run({"20728=500"},
            Sub(frm)
                Open(frm, 2)
                For i As Integer = 1 To 7
                    frm.Btn_Scope_Scl_Down.PerformClick()
                Next
                frm.Btn_Scope_Scl_Up.PerformClick()
                Assert.Equal(2048.0, frm.Chart1.ChartAreas(0).AxisY.Maximum)
                Answering("", Sub() frm.Btn_SelectColor.PerformClick())
                Assert.Equal(frm.Color_Dialog.Color, frm.Chart1.Series("V1").Color)
                frm.Chk_Harmonics_L1.Checked = True
                WaitUntil(Function() frm.Chart1.Series("V1").Points.Count > 0)
                Assert.Equal(500.0, frm.Chart1.Series("V1").Points(0).YValues(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub DataLog_ReadFromTheDevice()
        ' The read walks all 16385 records (minutes against the stand-in); once 250 are in, the
        ' program's loop switch ends the remaining requests, and the window shows the 250 newest.
        ' The event log (Periodic records, code 36) is read before and after it, the stand-in's one
        ' record block set to Reset (34) for the data log: each grid keeps its own records.
        Run({"70=1", "4098=36", "4102=2310"},
            Sub(frm)
                Open(frm, 6)
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                SetRecordCode(frm, 34)
                ReadDataLog(frm)
                Assert.Equal(250, frm.Dgv_DataLog.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                Assert.StartsWith("V1 :231", CStr(frm.Dgv_DataLog.Rows(0).Cells(4).Value))
                Open(frm, 6)
                Assert.Equal("Periodic", CStr(frm.Dgv_Events.Rows(0).Cells(2).Value))
                SetRecordCode(frm, 36)
                frm.TlStrp_ReadState.Text = ""   ' so the wait below sees this read finish
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                WaitUntil(Function() frm.TlStrp_ReadState.Text = "Event Read Finished")
                Open(frm, 7)
                Assert.Equal(250, frm.Dgv_DataLog.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                Assert.Equal("Reset", CStr(frm.Dgv_DataLog.Rows(0).Cells(2).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub BootMode_IsNotOfferedOverTcpIp()
        Run({}, Sub(frm) Assert.False(frm.BtMdTlStrpMnItm.Enabled))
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

    ' Reads the data log from the Data Log page; once 250 records are in (after the read has
    ' cleared the ones an event log read left), the program's loop switch ends the remaining requests.
    Private Shared Sub ReadDataLog(ByVal frm As frmGlobalMain_409Pro)
        Open(frm, 7)
        Dim records As IList = CType(GetType(frmGlobalMain_409Pro).GetField("Records", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), IList)
        Dim cleared As Boolean = False
        Dim enough As New Timer With {.Interval = 200}
        AddHandler enough.Tick, Sub()
                                    cleared = cleared OrElse records.Count < 250
                                    If cleared AndAlso records.Count >= 250 Then AllLoopEnable = False
                                End Sub
        enough.Start()
        frm.Btn_ReadDataLogFromDevice.PerformClick()
        WaitUntil(Function() frm.Dgv_DataLog.Rows.Count > 0)
        enough.Stop()
        AllLoopEnable = True
    End Sub

    ' The record block's event code (&H1002), written through the program's own Modbus code while
    ' the timer that runs the window's jobs is stopped.
    Private Shared Sub SetRecordCode(ByVal frm As frmGlobalMain_409Pro, ByVal code As Integer)
        Dim running As Boolean = frm.Tmr_Scada.Enabled
        frm.Tmr_Scada.Stop()
        MBRegisterDataVar = code
        SetMBVars(4098, 1, 1)
        Assert.Equal(1, CInt(Glb_WriteSingleRegister()))
        frm.Tmr_Scada.Enabled = running
    End Sub

    <Fact>
    Public Sub DataLog_SavedToACsvFile_TheReadAndWriteButtonsWorkAgain()
        Dim csv As String = DialogFile("w409_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"70=1", "4098=36", "4102=2310"},
                Sub(frm)
                    ReadDataLog(frm)
                    Assert.Equal({True, True, True, True}, {frm.Btn_RdFrmDev.Enabled, frm.Btn_WrToDev.Enabled, frm.Btn_RdFrmFile.Enabled, frm.Btn_WrToFile.Enabled})
                    Assert.Equal({"Write OK!"}, Answering(csv, Sub()
                                                                   frm.Btn_WriteDataLogToFile.PerformClick()
                                                                   WaitUntil(Function() File.Exists(csv) AndAlso File.ReadAllText(csv).Contains("Periodic"))
                                                               End Sub))
                    Assert.Equal(250, File.ReadAllText(csv).Split({"Periodic"}, StringSplitOptions.None).Length - 1)
                    Assert.Contains("V1 :231", File.ReadAllText(csv))
                    Assert.True(frm.Btn_WriteDataLogToFile.Enabled)
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

End Class
