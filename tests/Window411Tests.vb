Imports System.IO
Imports D9001D
Imports Xunit

' The device window frmGlobalMain_411 (type code 54289), opened by the connection window against the
' device stand-in, or offline from a .prm file it saved itself: one test per job.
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

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesMeasurementsAndTheTreeSwitchesPages()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("20480=2301", "20492=123", "20500=64536", "20501=65535"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Pump(2000)
            Assert.Equal("230.1V", Find(Of Label)(w, "Lbl_Mains_Val_V_V1N").Text)
            ' A phase exporting power reads below zero.
            Assert.Equal((-10).ToString("0.00") & "kW", Find(Of Label)(w, "Lbl_Mains_Val_kW_V1").Text)
            Assert.Equal((12.3).ToString("0.00") & "A", Find(Of Label)(w, "Lbl_Mains_Val_A_I1").Text)
            Dim tree As TreeView = Find(Of TreeView)(w, "TrVw_Scada")
            tree.SelectedNode = tree.Nodes(0).Nodes(4)
            Assert.Equal("Counters", Find(Of TabControl)(w, "Tab_Scada").SelectedTab.Text)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    ' A voltage transformer ratio of 200 shows volts unscaled (the last bit cleared), not kV.
    <Fact>
    Public Sub Monitoring_AVoltageAtRatio200IsShownInVolts()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("108=200", "20480=2301"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Pump(2000)
            Assert.Equal("2300V", Find(Of Label)(w, "Lbl_Mains_Val_V_V1N").Text)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    ' A negative total active power (-1000 in two's complement) is shown, and so are the readings after it.
    <Fact>
    Public Sub Monitoring_ANegativeTotalPowerIsShown()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("20506=64536", "20507=65535", "20528=500"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Pump(2000)
            Assert.StartsWith("-", Find(Of Label)(w, "Lbl_Mains_Val_kW_Tot").Text)
            Assert.NotEqual("0.0 Hz", Find(Of Label)(w, "Lbl_Mains_Val_Hz_NA").Text)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    ' A box of a parameter control built from DeviceFiles/DK411.xml, by the control's name and the box's.
    Private Shared Function Part(Of T As Control)(ByVal w As frmGlobalMain_411, ByVal parameter As String, ByVal box As String) As T
        Return Find(Of T)(Find(Of Control)(w, parameter), box)
    End Function

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceShowsInItsControls_AndAnEditIsWrittenBack()
        Dim port As Integer
        ' The device holds the current transformer ratio five times over (x5 multiplier, word 0 = 0).
        Dim dev As Process = StartDevice(54289, port, Values("107=100", "1=1"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Press(w.Btn_RdFrmDev)
            Dim ratio As NumericUpDown = Part(Of NumericUpDown)(w, "CBK_Cntrl_CurrentTrf.Ratio", "nmUpDw_Prm")
            Dim modem As ComboBox = Part(Of ComboBox)(w, "CB_Cntrl_ModemSelection", "cmBx_Parameters")
            Assert.Equal(20D, ratio.Value)
            Assert.Equal(1, modem.SelectedIndex)
            ratio.Value = 30
            modem.SelectedIndex = 0
            Press(w.Btn_WrToDev)
            Assert.Equal(150, Register(107))
            Assert.Equal(0, Register(1))
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Configuration_TheModemSelectionShowsAnyValueAboveOneAsOne()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("1=65535"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Assert.Equal(1, Part(Of ComboBox)(w, "CB_Cntrl_ModemSelection", "cmBx_Parameters").SelectedIndex)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Configuration_TheUserScreenShowsTheDevicesTileAndWritesItBack()
        Dim port As Integer
        ' Bytes 21.. of the buffer (after word 20, low byte first) hold the tiles: size 0, item 2, then the end (255).
        Dim dev As Process = StartDevice(54289, port, Values("11=2", "12=255"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Press(w.Btn_RdFrmDev)
            Assert.Equal("2", Part(Of Label)(w, "USS_Cntrl_UserScreen", "Lbl_2").Text)
            Press(w.Btn_WrToDev)
            Assert.Equal(&HFF02, Register(11))
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainAndOffline()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("107=100"))
        Dim prm As String = DialogFile("w411_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Press(w.Btn_RdFrmDev)
            Dim ratio As NumericUpDown = Part(Of NumericUpDown)(w, "CBK_Cntrl_CurrentTrf.Ratio", "nmUpDw_Prm")
            ratio.Value = 30
            Answering(prm, Sub() Press(w.Btn_WrToFile))
            ratio.Value = 40
            Answering(prm, Sub() Press(w.Btn_RdFrmFile))
            Assert.Equal(30D, ratio.Value)
            CloseAll()
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() Find(Of Button)(conn, "btn_Return").PerformClick())
            Pump(500)
            Dim offline As frmGlobalMain_411 = Application.OpenForms.OfType(Of frmGlobalMain_411).Single()
            Assert.Equal(30D, Part(Of NumericUpDown)(offline, "CBK_Cntrl_CurrentTrf.Ratio", "nmUpDw_Prm").Value)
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

    ' The energy counters show the one decimal their code asks for: 1234 tenths of a kWh.
    <Fact>
    Public Sub Counters_ShownWithTheirOwnNumberOfDecimals()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values("12288=1234"))
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            Dim tree As TreeView = Find(Of TreeView)(w, "TrVw_Scada")
            tree.SelectedNode = tree.Nodes(0).Nodes(4)
            Pump(2000)
            Assert.Equal((123.4).ToString("0.0"), w.UsrCnt_kWhImp_1.CounterValue)
        Finally
            CloseAll()
            dev.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Counters_SetAValueAndResetTheMinMaxValues()
        Dim port As Integer
        Dim dev As Process = StartDevice(54289, port, Values())
        Try
            Dim w As frmGlobalMain_411 = Connect(port)
            w.Tmr_Scada.Stop()   ' its polls would otherwise run inside the entry's and confirmation's message loops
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
