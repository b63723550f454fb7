Imports System.IO
Imports D9001D
Imports Xunit

' The jobs of the device window MainFrm_D500 (issue 6), run through the window's own code against
' the device stand-in (type code 54528) and offline from a .prm file the window saved itself.
<Collection("Program")>
Public Class WindowD500Tests

    ' The program block's mark at register 128 and its LCD contrast word (SRegParam 0) at 146.
    Private Const ConfigValues As String = "128=43690" & vbLf & "146=7" & vbLf

    ''' <summary>Connects from the connection window over TCP/IP, as a user does; the window it opens is handed back.</summary>
    Private Shared Function OpenOnline(ByVal port As Integer) As MainFrm_D500
        Assert.True(InitializeProgram())
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Find(Of RadioButton)(conn, "RdBtn_Network").Checked = True
        Find(Of NumericUpDown)(conn, "NumUpDwn_MBPort").Value = port
        MessagesDuring(Sub()
                           Find(Of Button)(conn, "Btn_Connect").PerformClick()
                           Pump(1500)
                       End Sub)
        Return Application.OpenForms.OfType(Of MainFrm_D500).First()
    End Function

    ''' <summary>Presses a button of the window and lets its polling timer serve the request it queues.</summary>
    Private Shared Function Press(ByVal btn As Button, Optional ByVal ms As Integer = 3000) As List(Of String)
        Return MessagesDuring(Sub()
                                  Click(btn)
                                  Pump(ms)
                              End Sub)
    End Function

    ''' <summary>Clicks an enabled button wherever it sits, also on a tab page not shown (PerformClick needs it on screen).</summary>
    Private Shared Sub Click(ByVal btn As Button)
        Assert.True(btn.Enabled)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(btn, {EventArgs.Empty})
    End Sub

    ''' <summary>A holding register of the stand-in, read over Modbus TCP (function 3, unit 1).</summary>
    Private Shared Function DeviceRegister(ByVal port As Integer, ByVal addr As Integer) As Integer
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

    ''' <summary>Runs a job on the window connected to a fresh stand-in.</summary>
    Private Shared Sub OnDevice(ByVal job As Action(Of MainFrm_D500, Integer))
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port)
        Try
            job(OpenOnline(port), port)
        Finally
            CloseAll()
            device.Kill()
        End Try
    End Sub

    Private Shared Function ValuesFile(ByVal text As String) As String
        Dim name As String = Path.GetTempFileName()
        File.WriteAllText(name, text)
        Return name
    End Function

    ''' <summary>Closes the windows; the device window's polling timer, which no closing code stops, is stopped first.</summary>
    Private Shared Sub CloseAll()
        For Each w As MainFrm_D500 In Application.OpenForms.OfType(Of MainFrm_D500)()
            w.PollingTimer.Stop()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Opens_FromTheConnectionWindowForItsTypeCode()
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port)
        Try
            Dim frm As MainFrm_D500 = OpenOnline(port)
            Assert.Contains("D500", frm.TlStrpLbl1_DeviceID.Text)
            Assert.True(frm.PollingTimer.Enabled)
        Finally
            CloseAll()
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ReadsTheConfigurationFromTheDevice()
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D500 = OpenOnline(port)
            Press(frm.Btn_RdFrmDev)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
            Assert.True(frm.Btn_WrToDev.Enabled)
        Finally
            CloseAll()
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SavesTheConfigurationToAPrmFileAndOpensItAgain_AlsoOfflineFromTheConnectionWindow()
        Dim port As Integer
        Dim prm As String = DialogFile("D500Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim device As Process = StartDevice(54528, port, ValuesFile(ConfigValues))
        Try
            Dim frm As MainFrm_D500 = OpenOnline(port)
            Press(frm.Btn_RdFrmDev)
            Answering(prm, Sub()
                                    Click(frm.Btn_WrToFile)
                                    Dim until As Date = Date.Now.AddSeconds(60)
                                    While Not File.Exists(prm) AndAlso Date.Now < until
                                        Pump(200)
                                    End While
                                    Pump(500)
                                End Sub)
            Assert.True(File.Exists(prm))
            frm.NumUpDwn_Cnfg_LcdCntrst.Value = 3
            Answering(prm, Sub()
                                    Click(frm.Btn_RdFrmFile)
                                    Dim until As Date = Date.Now.AddSeconds(60)
                                    While frm.NumUpDwn_Cnfg_LcdCntrst.Value <> 7D AndAlso Date.Now < until
                                        Pump(200)
                                    End While
                                End Sub)
            Assert.Equal(7D, frm.NumUpDwn_Cnfg_LcdCntrst.Value)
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
    Public Sub Events_AreReadFromTheDevice()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_Scd_Evnt_Read, 8000)
                     Assert.Equal(400, frm.DtGrdVw_Event.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                     Assert.True(frm.Btn_Scd_Evnt_Write.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UserOutputs_SwitchThroughTheDevice()
        OnDevice(Sub(frm, port)
                     Press(frm.Btn_UserOutputs_3)
                     Assert.Equal(3, DeviceRegister(port, 8201))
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

    ''' <summary>Waits, letting the window's timers run, until a condition holds or a generous deadline passes.</summary>
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Not done() AndAlso Date.Now < until
            Pump(200)
        End While
    End Sub

    ' Genset L1-N voltage 230.5 V (&H2806, two words), genset frequency 50.0 Hz (&H2863), the second
    ' digital output on (&H2B9C), 1234 genset runs (&H2978).
    Private Const ScadaValues As String = "10246=2305" & vbLf & "10339=500" & vbLf & "11164=2" & vbLf & "10616=1234" & vbLf

    <Fact>
    Public Sub LiveMonitoring_ShowsTheRegistersOnItsOwnTimer_AndTheTreeSwitchesThePages()
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port, ValuesFile(ScadaValues))
        Try
            Dim frm As MainFrm_D500 = OpenOnline(port)
            PumpUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
            Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
            Assert.Equal("50.0", frm.Lbl_Gen_Val_Hz_NA.Text)
            Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
            Assert.Equal(1US, frm.DigOUTSts(1))
            frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
            Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
        Finally
            CloseAll()
            device.Kill()
        End Try
    End Sub

End Class
