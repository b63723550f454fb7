Imports System.IO
Imports System.Reflection
Imports D9001D
Imports Xunit

' The device window frmGlobalMain_411 (type code 54289), opened by the connection window against the
' device stand-in, or offline from a .prm file it saved itself (issue 7): one test per job.
<Collection("Program")>
Public Class Window411Tests

    Private Shared Function Values(ParamArray lines() As String) As String
        Return ValuesFile({"23492=54289", "23493=2", "23494=13", "107=5", "108=1"}.Concat(lines).ToArray())
    End Function

    ' Connects over TCP/IP as a user does in the connection window; the window for the type code opens.
    Private Shared Function Connect(ByVal port As Integer) As frmGlobalMain_411
        Assert.True(InitializeProgram())
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Find(Of RadioButton)(conn, "RdBtn_Network").Checked = True
        Find(Of NumericUpDown)(conn, "NumUpDwn_MBPort").Value = port
        Find(Of Button)(conn, "Btn_Connect").PerformClick()
        Pump(300)
        Dim w As frmGlobalMain_411 = Application.OpenForms.OfType(Of frmGlobalMain_411).Single()
        ' The first poll reads the configuration once; the buttons come back when it is done.
        Dim until As Date = Date.Now.AddSeconds(10)
        While w.TlStrp_ReadState.Text <> "Read Successfull" And Date.Now < until
            Pump(100)
        End While
        Return w
    End Function

    Private Shared Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Pump(200)
    End Sub

    ' Clicks a button as a user does: first the tab pages it sits on are opened.
    Private Shared Sub Press(ByVal b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Pump(100)
        b.PerformClick()
    End Sub

    ' A register of the stand-in, read through the program's own Modbus code.
    Private Shared Function Register(ByVal addr As Integer) As Integer
        MBVariable.SetMBVars(CUShort(addr), 1, 1)
        Assert.Equal(1, CInt(MBVariable.Glb_ReadHoldingRegister()))
        Return MBVariable.MBRdRegBuf(0)
    End Function

    Private Shared Function Member(ByVal w As frmGlobalMain_411, ByVal name As String) As Object
        Return GetType(frmGlobalMain_411).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(w)
    End Function

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesMeasurementsAndTheTreeSwitchesPages()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("20480=2301", "20492=123"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Pump(2000)
            Assert.Equal("230.1V", Find(Of Label)(w, "Lbl_Mains_Val_V_V1N").Text)
            Assert.Equal((12.3).ToString("0.00") & "A", Find(Of Label)(w, "Lbl_Mains_Val_A_I1").Text)
            Dim tree As TreeView = Find(Of TreeView)(w, "TrVw_Scada")
            tree.SelectedNode = tree.Nodes(0).Nodes(4)
            Assert.Equal("Counters", Find(Of TabControl)(w, "Tab_Scada").SelectedTab.Text)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("300=4660"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            w.Main_TabLeft.SelectedIndex = 1
            w.Btn_RdFrmDev.PerformClick()
            Dim buffer() As Byte = CType(Member(w, "DK411_ConfigBuffer"), Byte())
            Assert.Equal(New Byte() {&H34, &H12}, buffer.Skip(600).Take(2).ToArray())
            buffer(600) = &H78
            w.Btn_WrToDev.PerformClick()
            Assert.Equal(&H1278, Register(300))
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainAndOffline()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("300=4660"))
        Dim prm As String = DialogFile("w411_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            w.Main_TabLeft.SelectedIndex = 1
            w.Btn_RdFrmDev.PerformClick()
            Answering(prm, Sub() w.Btn_WrToFile.PerformClick())
            Dim buffer() As Byte = CType(Member(w, "DK411_ConfigBuffer"), Byte())
            Array.Clear(buffer, 0, buffer.Length)
            Answering(prm, Sub() w.Btn_RdFrmFile.PerformClick())
            Assert.Equal(New Byte() {&H34, &H12}, buffer.Skip(600).Take(2).ToArray())
            CloseAll()
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() Find(Of Button)(conn, "btn_Return").PerformClick())
            Pump(500)
            Dim offline As frmGlobalMain_411 = Application.OpenForms.OfType(Of frmGlobalMain_411).Single()
            Assert.Equal(New Byte() {&H34, &H12}, CType(Member(offline, "DK411_ConfigBuffer"), Byte()).Skip(600).Take(2).ToArray())
        Finally
            CloseAll()
            dev.Kill()
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim w As New frmGlobalMain_411
            MBVariable.DevTypInfo(0) = &HD411
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(1000) = CByte(bytes(1000) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Single(MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
            Assert.False(loaded)
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim port As Integer
        ' Newest record 1; every slot holds a record of event type 5 (Power On) with V1 = 231.0 V.
        Dim dev As Process = StartDevice(54289, port, Values("23458=1", "4098=5", "4104=2310"))
        Dim csv As String = DialogFile("w411_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Press(w.Btn_ReadEventLogFromDevice)
            Assert.Equal(250, Find(Of DataGridView)(w, "Dgv_Events").Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            Answering(csv, Sub() Press(w.Btn_WriteEventsToFile))
            Assert.Contains("Power On", File.ReadAllText(csv))
        Finally
            CloseAll()
            dev.Kill()
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub Counters_SetAValueAndResetTheMinMaxValues()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values())
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Answering("1234", Sub() Press(w.Btn_Counters_kWImp1_Set))
            Assert.Equal(12340, Register(&H1000))
            Assert.Equal(&HAAAA, Register(16392))
            Answering("", Sub() Press(w.Btn_ResetMinMax))
            Assert.Equal(&H2694, Register(16404))
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Scope_ScaledAndTheCheckedChannelDrawnFromTheDevice()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("20581=500"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            For i As Integer = 1 To 7
                Press(w.Btn_Scope_Scl_Down)
            Next
            Press(w.Btn_Scope_Scl_Up)
            Assert.Equal(2048.0, w.Chart1.ChartAreas(0).AxisY.Maximum)
            w.Chk_Harmonics_L1.Checked = True
            Pump(1500)
            Assert.NotEqual(0, w.Chart1.Series("V1").Points.Count)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOverUsbOnlyNotOverTcpIp()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values())
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Assert.False(w.BtMdTlStrpMnItm.Enabled)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheAboutWindow()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values())
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Dim shown As Boolean = False
            Dim closer As New Timer With {.Interval = 300}
            AddHandler closer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.OfType(Of AboutFrm)().ToList()
                                            shown = True
                                            f.Close()
                                        Next
                                    End Sub
            closer.Start()
            w.AboutToolStripMenuItem.PerformClick()
            closer.Stop()
            Assert.True(shown)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

End Class
