Imports System.IO
Imports D9001D
Imports Xunit

' What the tests of MainFrm_D500 share: the window opened from the connection window for a stand-in,
' its buttons pressed as its timer serves them, and the stand-in's registers read back.
Public Module D500Window

    ''' <summary>Connects from the connection window over TCP/IP, as a user does; the window it opens is handed back.</summary>
    Public Function OpenOnline(ByVal port As Integer) As MainFrm_D500
        Assert.True(InitializeProgram())
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Find(Of RadioButton)(conn, "RdBtn_Network").Checked = True
        Find(Of NumericUpDown)(conn, "NumUpDwn_MBPort").Value = port
        MessagesDuring(Sub()
                           Find(Of Button)(conn, "Btn_Connect").PerformClick()
                           WaitUntil(Function() Application.OpenForms.OfType(Of MainFrm_D500).Any())
                       End Sub)
        Return Application.OpenForms.OfType(Of MainFrm_D500).First()
    End Function

    ''' <summary>A holding register of the stand-in, read over Modbus TCP (function 3, unit 1).</summary>
    Public Function DeviceRegister(ByVal port As Integer, ByVal addr As Integer) As Integer
        Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
            Dim stream As Net.Sockets.NetworkStream = client.GetStream()
            Dim request() As Byte = {0, 1, 0, 0, 0, 6, 1, 3, CByte(addr >> 8), CByte(addr And &HFF), 0, 1}
            stream.Write(request, 0, request.Length)
            Dim answer(10) As Byte
            Dim got As Integer = 0
            While got < answer.Length
                got += stream.Read(answer, got, answer.Length - got)
            End While
            Return answer(9) * 256 + answer(10)
        End Using
    End Function

    ''' <summary>Runs a job on the window connected to a fresh stand-in, which holds the register values given.</summary>
    Public Sub OnDevice(ByVal job As Action(Of MainFrm_D500, Integer), ByVal ParamArray values() As String)
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port, ValuesFile(values))
        Try
            job(OpenOnline(port), port)
        Finally
            CloseAll()
            device.Kill()
        End Try
    End Sub

    ''' <summary>Closes the windows; the device window's polling timer, which no closing code stops, is stopped first, once it has served its last request.</summary>
    Public Sub CloseAll()
        For Each w As MainFrm_D500 In Application.OpenForms.OfType(Of MainFrm_D500)()
            WaitUntil(Function() Not (w.RequestPending AndAlso w.PollingTimer.Enabled))
            w.PollingTimer.Stop()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Clicks an enabled button or check box wherever it sits, also on a tab page not shown (PerformClick needs it on screen).</summary>
    Public Sub Click(ByVal btn As Control)
        Assert.True(btn.Enabled)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(btn, {EventArgs.Empty})
    End Sub

End Module

' The jobs of the device window MainFrm_D500, run through the window's own code against
' the device stand-in (type code 54528) and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD500Tests

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private ReadOnly ConfigValues() As String = {"128=43690", "146=7"}

    ''' <summary>Presses a button of the window and waits until its polling timer has served the request it queued.</summary>
    Private Shared Function Press(ByVal btn As Button) As List(Of String)
        Dim frm As MainFrm_D500 = CType(btn.FindForm(), MainFrm_D500)
        Return MessagesDuring(Sub()
                                  Click(btn)
                                  WaitUntil(Function() Not frm.RequestPending)
                              End Sub)
    End Function

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        OnDevice(Sub(frm, port)
                     Assert.Contains("D500", frm.TlStrpLbl1_DeviceID.Text)
                     Assert.True(frm.PollingTimer.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice_AndWritesAChangeBack()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_RdFrmDev)
                     Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
                     frm.NumUpDwn_Cnfg_LcdCntrst.Value = 4
                     Assert.Empty(Press(frm.Btn_WrToDev))
                     Assert.Equal(4, DeviceRegister(port, 146))
                 End Sub, ConfigValues)
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFileAndOpensItAgain_AlsoOfflineFromTheConnectionWindow()
        Dim port As Integer
        Dim prm As String = DialogFile("D500Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim device As Process = StartDevice(54528, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D500 = OpenOnline(port)
            Press(frm.Btn_RdFrmDev)
            ' The stand-in's curves are no sender's of the sensor file: "---".
            Assert.Equal("---", frm.CmbBx_InpTyp_Snd1.Text)
            ' Sender 1's curve is the one of the input type picked; read back, the type is found from it and the page loads to its name.
            frm.CmbBx_InpTyp_Snd1.SelectedItem = "Pressure 0-10 bar"
            frm.MskdTxtBx_SndName_Snd1.Text = "OILP"
            Answering(prm, Sub()
                                    Click(frm.Btn_WrToFile)
                                    WaitUntil(Function() File.Exists(prm))
                                    Pump(500)
                                End Sub)
            Assert.True(File.Exists(prm))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            frm.CmbBx_SndTyp_Snd1.SelectedIndex = 2
            frm.MskdTxtBx_SndName_Snd1.Text = ""
            Answering(prm, Sub()
                                    Click(frm.Btn_RdFrmFile)
                                    WaitUntil(Function() frm.NumUpDwn_Cnfg_LcdCntrst.Value = 7D)
                                End Sub)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.Equal("Pressure 0-10 bar", frm.CmbBx_InpTyp_Snd1.Text)
            Assert.Equal("OILP", frm.MskdTxtBx_SndName_Snd1.Text.Trim())
            CloseAll()
            device.Kill()
            device = Nothing

            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Dim offline As MainFrm_D500 = Nothing
            Answering(prm, Sub()
                                    Find(Of Button)(conn, "btn_Return").PerformClick()
                                    offline = Application.OpenForms.OfType(Of MainFrm_D500).First()
                                End Sub)
            Assert.Equal(7D, offline.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(offline.Btn_WrToFile.Enabled)
        Finally
            CloseAll()
            If device IsNot Nothing Then device.Kill()
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub Events_AreReadFromTheDevice_AndSavedToAFile()
        ' The first record of each 64-record page the window reads from &HC00: code &H800, mode flag 4.
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_Scd_Evnt_Read)
                     Dim rows = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                     Assert.Equal(400, rows.Count)
                     Dim powerOn As DataGridViewRow = rows.First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                     Assert.Equal("OFF", powerOn.Cells("DtGrd_Col_Mode").Value)
                     Dim csv As String = DialogFile("d500_" & Guid.NewGuid().ToString("N") & ".csv")
                     ' The box that tells the file is written, as either of the two answering it saw it.
                     Dim said As New List(Of String)
                     said.AddRange(Answering(csv, Sub() said.AddRange(Press(frm.Btn_Scd_Evnt_Write))))
                     Assert.Single(said.Distinct())
                     Dim text As String = File.ReadAllText(csv)
                     File.Delete(csv)
                     Assert.Contains("""" & CStr(powerOn.Cells("DtGrd_Col_EventNo").Value) & """;""POWER_ON"";", text)
                 End Sub, "3072=2048", "3075=4")
    End Sub

    <Fact>
    Public Sub Events_ShowABelowZeroEngineTemperature()
        ' The engine temperature byte of the record at &HC00 (word 12) is &HFE: -2 steps of 2 degrees.
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_Scd_Evnt_Read)
                     Dim powerOn As DataGridViewRow = frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("DtGrd_Col_Event").Value) = "POWER_ON")
                     Assert.StartsWith("-004 ", CStr(powerOn.Cells("DtGrd_Col_EngTemp").Value))
                 End Sub, "3072=2048", "3084=254")
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_UserOutputs_3)
                     Assert.Equal(3, DeviceRegister(port, 8201))
                 End Sub)
    End Sub

    <Fact>
    Public Sub PanelKey_IsSentToTheDevice()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_Pnl_Down)
                     Assert.Equal(&H400, DeviceRegister(port, 8193))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Counters_AreResetAndSetOnTheDevice()
        OnDevice(Sub(frm, port)
                     Answering("", Sub()
                                       Click(frm.Btn_Rst_GenkW)
                                       WaitUntil(Function() DeviceRegister(port, &H2004) = 64)
                                   End Sub)
                     Assert.Equal(64, DeviceRegister(port, &H2004))
                     Answering("1234", Sub()
                                           Click(frm.Btn_SetMainsTotalKWh)
                                           WaitUntil(Function() DeviceRegister(port, &H2013) = &HAAAA)
                                       End Sub)
                     Assert.Equal(&HAAAA, DeviceRegister(port, &H2013))
                     Assert.Equal(1234, DeviceRegister(port, &HC00))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Counters_ShowAHighWordFrom8000hUpAsPositive()
        ' Genset runs (&H2978, two words, low word first) with the top bit of its high word set.
        OnDevice(Sub(frm, port)
                     WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "2147483648")
                     Assert.Equal("2147483648", frm.Lbl_Cntrs_GensRun_Val.Text)
                 End Sub, "10617=32768")
    End Sub

    <Fact>
    Public Sub WeeklyScheduler_DayAllOnAndAllOffSwitchTheDaysHours()
        OnDevice(Sub(frm, port)
                     Click(frm.Btn_Schdl_MonAllOn)
                     Assert.Equal(24, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                     Click(frm.Btn_Schdl_MonAllOff)
                     Assert.Equal(0, frm.ChckdLBx_Cnfg_WklySch_Mon.CheckedItems.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ScopeAndHarmonicGraphs_ScaleStepsUpAndDown()
        OnDevice(Sub(frm, port)
                     For k As Integer = 1 To 10
                         Click(frm.Btn_Scope_Graph_Scl_Dwn)
                         Click(frm.Btn_THD_Graph_Scl_Dwn)
                     Next
                     Assert.Equal(1024.0, frm.ScopeChart.ChartAreas(0).AxisY.Maximum)
                     Assert.Equal(10.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                     Click(frm.Btn_Scope_Graph_Scl_Up)
                     Click(frm.Btn_THD_Graph_Scl_Up)
                     Assert.Equal(-2048.0, frm.ScopeChart.ChartAreas(0).AxisY.Minimum)
                     Assert.Equal(20.0, frm.THDChart.ChartAreas(0).AxisY.Maximum)
                 End Sub)
    End Sub

    <Fact>
    Public Sub HarmonicGraph_DrawsTheChannelThdThePollReads()
        ' The scada block's channel THD word (&H2892), in tenths of a percent.
        OnDevice(Sub(frm, port)
                     WaitUntil(Function() frm.CalcShdLbl(97).Text = "12.3")
                     Assert.Equal(12.3, frm.THDChart.Series(0).Points(1).YValues(0))
                 End Sub, "10386=123")
    End Sub

    <Fact>
    Public Sub BootMode_IsOfferedOnlyOverUsb_NotOverTcp()
        OnDevice(Sub(frm, port)
                     Assert.False(frm.BtMdTlStrpMnItm.Enabled)
                     Assert.Empty(Answering("", Sub()
                                                    frm.BtMdTlStrpMnItm.PerformClick()
                                                    Pump(2000)
                                                End Sub))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SecondUnit_RefreshesTheLimitLabels()
        OnDevice(Sub(frm, port)
                     MBVariable.AllEvntEnb = False
                     frm.NumUpDwn_Cnfg_GnVltTrns.Value = 1
                     frm.NumUpDwn_Cnfg_GnNomVlt1.Value = 230
                     frm.NumUpDwn_Cnfg_GnLVltShd.Value = -10
                     MBVariable.AllEvntEnb = True
                     Click(frm.ChckBx_Cnfg_ScndUnt)
                     Assert.Equal(String.Format("{0:0.0}", 207D), frm.Lbl_Cnfg_GnLVltShd_ValLN.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Clock_IsSetFromThePcTime()
        OnDevice(Sub(frm, port)
                     frm.RdBtn_Cnfg_MdPcTm.Checked = True
                     Press(frm.Btn_Cnfg_Mdl_TimeAdj)
                     Assert.Equal(Date.Now.Year - 2000, DeviceRegister(port, &H1400))
                     Assert.Equal(Date.Now.Month, DeviceRegister(port, &H1401))
                 End Sub)
    End Sub

    ' Genset L1-N voltage 230.5 V (&H2806, two words), genset frequency 50.0 Hz (&H2863), the second
    ' digital output on (&H2B9C), 1234 genset runs (&H2978).
    ' Also: the first alarm word after the input alarms (shutdown bit 48), the extension inputs' first word (input 9).
    Private ReadOnly ScadaValues() As String = {"10246=2305", "10339=500", "11164=2", "10616=1234", "10507=1", "11167=1"}

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        OnDevice(Sub(frm, port)
                     WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                     Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                     Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
                     Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                     Assert.Equal(1US, frm.DigOUTSts(1))
                     Assert.Equal("1", frm.Lbl_Output_stt_2.Text)
                     Assert.Equal("1", frm.Lbl_Input_stt_13.Text)
                     Assert.Equal("Genset Low Speed", frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
                     frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                     Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
                 End Sub, ScadaValues)
    End Sub

    ' The last shutdown alarm bit (word 15, bit 15 at 10519), alarm number 256, is named and the poll goes on to the counters.
    <Fact>
    Public Sub LiveMonitoring_TheLastAlarmBitIsShown()
        OnDevice(Sub(frm, port)
                     WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                     Assert.Equal(ModBusRam.AlarmDefStr(255).Trim(), frm.Lbl_Alarm_Val_ShtDwn.Text.Trim())
                 End Sub, "10519=32768", "10616=1234")
    End Sub

    <Fact>
    Public Sub ConfigurationTree_OpensThePageOfEachNode()
        OnDevice(Sub(frm, port)
                     For Each Nd As TreeNode In frm.TrVw_MainConfig.Nodes.Cast(Of TreeNode)().SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)())
                         frm.TrVw_MainConfig.SelectedNode = Nd
                         ' The page shown selects its own node through its tab control's handler: this one.
                         Assert.Same(Nd, frm.TrVw_MainConfig.SelectedNode)
                     Next
                     frm.TrVw_MainConfig.SelectedNode = frm.TrVw_MainConfig.Nodes(0).Nodes(6)
                     Assert.Same(frm.TbPg_DevCnfgRmtBattery, frm.TbCntrl_DevCnfg.SelectedTab)
                     Assert.True(frm.TbCntrl_DevCnfg.Visible)
                     Assert.Same(frm.TbPg_ConfigMain, frm.TbCntrl1_Main.SelectedTab)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CounterReset_AsksAboutTheCounterItsButtonResets()
        ' The question names the counter of the label beside the button (key "GeneratorRuns").
        OnDevice(Sub(frm, port)
                     Assert.Equal({"Reset " & languageDict("GeneratorRuns") & " Counter?"}, Press(frm.Btn_Rst_GenRun))
                 End Sub)
    End Sub

    <Fact>
    Public Sub EngineServiceReset_IsOnWhereTheDeviceHoldsAnInterval_AndWritesItsBit()
        ' Service 1's interval (registers 456/457) 100 hours, service 2's (459/460) none.
        OnDevice(Sub(frm, port)
                     Assert.False(frm.Btn_Rst_EngSrv2.Enabled)
                     Assert.Equal({"Reset Engine Service 1 Counters?"}, Answering("", Sub()
                                                                                       Click(frm.Btn_Rst_EngSrv1)
                                                                                       WaitUntil(Function() DeviceRegister(port, &H2004) = 8)
                                                                                   End Sub))
                     Assert.Equal(8, DeviceRegister(port, &H2004))
                 End Sub, "456=100")
    End Sub

    ' Columns 11 to 60 dark: byte 11 dark and byte 10 light tell the byte order of word 5 of a row.
    Friend Shared Function LogoPicture(ByVal name As String) As String
        Dim picture As String = DialogFile(name)
        Using bmp As New Bitmap(128, 64), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Black, 11, 10, 50, 31)
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Return picture
    End Function

    ''' <summary>The 512 words the device's display buffer should hold: the dialog's 1024 packed bytes, byte 2i the low one.</summary>
    Friend Shared Function PackedWords() As Integer()
        Dim raw As Byte() = MBVariable.FrmLogo.Logo.GLCD_MEMORY.GetMemoryBufferAsSingleArray()
        Return Enumerable.Range(0, 512).Select(Function(i) raw(2 * i) + 256 * raw(2 * i + 1)).ToArray()
    End Function

    <Fact>
    Public Sub UploadLogo_OK_WritesThePackedPictureToTheDisplayBuffer()
        Dim picture As String = LogoPicture("d500_upload_logo.png")
        OnDevice(Sub(frm, port)
                     WindowD500DialogTests.WhenShown(Of frmLogo)(Sub() frm.UploadLogoToolStripMenuItem.PerformClick(),
                                                                 Sub(logo)
                                                                     logo.LoadLogoImage(picture)
                                                                     logo.Btn_Logo_OK.PerformClick()
                                                                 End Sub)
                     Dim words As Integer() = Enumerable.Range(0, 512).Select(Function(i) DeviceRegister(port, &H2998 + i)).ToArray()
                     Assert.Equal(PackedWords(), words)
                     ' Band 6 bit b is view row 15 - b: picture rows 10-15 dark give bits 0-5 of column 11, column 10 light.
                     Assert.Equal(&H3F00, words(6 * 64 + 5))
                 End Sub)
    End Sub

    ' Input 1's name goes to its block at register 1536 two letters a register, the first in the low byte (register 1538).
    <Fact>
    Public Sub InputName_IsWrittenToTheDeviceWithBothLetters()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_RdFrmDev)
                     frm.Mskd_TxtBx_Cnfg_DigIN01.Text = "AB"
                     Press(frm.Btn_WrToDev)
                     Assert.Equal(AscW("B") * 256 + AscW("A"), DeviceRegister(port, 1538))
                 End Sub, Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").ToArray())
    End Sub

End Class
