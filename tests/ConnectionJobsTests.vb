Imports System.IO
Imports System.Net.Sockets
Imports System.Xml
Imports D9001D
Imports Xunit

' The connection window's jobs and the device stand-in's:
' connect, disconnect, offline .prm files, the connection list, USB and the
' device-list sync with the upgrade server, each through the connection window's own code.
<Collection("Program")>
Public Class ConnectionJobsTests
    Implements IDisposable

    Private ReadOnly conn As frmMainConnection

    Public Sub New()
        Assert.True(InitializeProgram())
        conn = New frmMainConnection
        conn.Show()
        Pump(200)
    End Sub

    ' Every window the job opened is closed and the link dropped, so the next test starts clean.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing a device window shows the connection window again, so close until none is left.
        While Application.OpenForms.Count > 0
            Dim f As Form = Application.OpenForms(0)
            f.Close()
            f.Dispose()
        End While
        MbAsyncTcpDisConnect()
        ConnectStatus = False
    End Sub

    ''' <summary>The TCP/IP radio, 127.0.0.1, the port, Connect: as a user does it.</summary>
    Private Sub ConnectTcp(ByVal address As String, ByVal port As Integer)
        conn.RdBtn_Network.Checked = True
        conn.TxtBx_ConMngr_MbIpAdr.Text = address
        conn.NumUpDwn_MBPort.Value = port
        conn.Btn_Connect.PerformClick()
        Pump(300)
    End Sub

    ''' <summary>A .prm file as ReadPrmFromFileDKM411 reads it: 3 header words, 4096 bytes, the sum of both.</summary>
    Private Shared Function PrmFile(ByVal typeCode As UShort) As String
        Dim name As String = DialogFile("wtests_" & typeCode & ".prm")
        Using w As New BinaryWriter(File.Create(name))
            Dim sum As UInteger = typeCode + 1UI
            w.Write(typeCode) : w.Write(CUShort(1)) : w.Write(CUShort(0))
            For i = 0 To 4095
                w.Write(CByte(i Mod 251)) : sum += CUInt(i Mod 251)
            Next
            w.Write(sum)
        End Using
        Return name
    End Function

    <Fact>
    Public Sub TcpConnect_OpensTheWindowOfTheDevicesType()
        Dim port As Integer
        Dim device As Process = StartDevice(54289, port)
        Try
            ConnectTcp("127.0.0.1", port)
            Assert.True(Application.OpenForms.OfType(Of frmGlobalMain_411)().Any())
            Assert.Equal(languageDict("Networkconnectiondetected"), conn.TlStrpStsLbl_ConStatus.Text)
            Assert.False(conn.Visible)
        Finally
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TcpConnect_ToAClosedPort_LeavesTheWindowReadyToConnectAgain()
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim closedPort As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Assert.Empty(MessagesDuring(Sub() ConnectTcp("127.0.0.1", closedPort)))
        Assert.Equal(languageDict("NoConnection"), conn.TlStrpStsLbl_ConStatus.Text)
        Assert.False(ConnectStatus)
        Assert.True(conn.Visible)
        Assert.True(conn.Btn_Connect.Enabled)
        Assert.False(conn.Btn_Disconnect.Enabled)
        Assert.Equal(1, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub Disconnect_ClosesTheLinkAndUnlocksTheConnectionTypes()
        Dim port As Integer
        Dim device As Process = StartDevice(54289, port)
        Try
            ConnectTcp("127.0.0.1", port)
            Assert.True(ConnectStatus)
            conn.Visible = True
            conn.Btn_Disconnect.PerformClick()
            Assert.False(ConnectStatus)
            Assert.True(conn.Btn_Connect.Enabled)
            Assert.True(conn.RdBtn_Serial.Enabled)
            Assert.Equal(languageDict("NoConnection!"), conn.TlStrpStsLbl_ConStatus.Text)
        Finally
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub WrittenValue_ReadsBackFromTheDevice()
        Dim port As Integer
        Dim device As Process = StartDevice(54289, port)
        Try
            ConnectTcp("127.0.0.1", port)
            MBWrRegBuf(0) = 4321
            MBWrRegBuf(1) = 8765
            SetMBVars(200, 2, 1)
            Assert.Equal(CByte(1), Glb_WriteMultiRegister())
            MBRdRegBuf(0) = 0
            MBRdRegBuf(1) = 0
            SetMBVars(200, 2, 1)
            Assert.Equal(CByte(1), Glb_ReadHoldingRegister())
            Assert.Equal({CUShort(4321), CUShort(8765)}, {MBRdRegBuf(0), MBRdRegBuf(1)})
        Finally
            device.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub OpenPrmFile_OpensTheWindowOfTheTypeInItsFirstWord()
        Dim prm As String = PrmFile(54289)
        Answering(prm, Sub() conn.btn_Return.PerformClick())
        Pump(300)
        Assert.True(Application.OpenForms.OfType(Of frmGlobalMain_411)().Any())
        Assert.True(workOfflineDKM411)
        Assert.Equal(CByte(4095 Mod 251), conn.DK411_ConfigBufferOffline(4095))
    End Sub

    <Fact>
    Public Sub OpenPrmFile_WithAnUnknownTypeCode_IsRefused()
        Dim prm As String = PrmFile(4660)
        Assert.Equal({languageDict("Fileiswrongorcorrupt!")}, Answering(prm, Sub() conn.btn_Return.PerformClick()))
        Assert.True(conn.Visible)
        Assert.Equal(1, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub OpenPrmFile_ThatEndsEarly_IsRefusedAndLeftFreeToWrite()
        Dim prm As String = PrmFile(54289)
        Using s As New FileStream(prm, FileMode.Open) : s.SetLength(4101) : End Using
        Answering(prm, Sub() conn.btn_Return.PerformClick())
        File.WriteAllBytes(prm, {})
        Assert.False(workOfflineDKM411)
    End Sub

    <Fact>
    Public Sub SaveConnection_ThenDeleteIt_FromTheConnectionList()
        Dim configFile As String = Path.Combine(Path.GetDirectoryName(GetType(frmMainConnection).Assembly.Location), "ConnConfig", "ConnConfig.xml")
        Dim before As String = File.ReadAllText(configFile)
        Try
            conn.RdBtn_Network.Checked = True
            conn.TxtBx_ConMngr_MbIpAdr.Text = "127.0.0.1"
            conn.NumUpDwn_MBPort.Value = 5084
            conn.DtGridVw_ConnList.CurrentCell = conn.DtGridVw_ConnList.Rows(0).Cells(0)
            Answering("Stand-in", Sub() conn.Btn_SaveConnInfo.PerformClick())
            Dim names = conn.DtGridVw_ConnList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToList()
            Assert.Contains("Stand-in", names)
            Assert.Contains("<TCPIP_ModbusPort>5084</TCPIP_ModbusPort>", File.ReadAllText(configFile))

            Dim row As DataGridViewRow = conn.DtGridVw_ConnList.Rows(names.IndexOf("Stand-in"))
            conn.DtGridVw_ConnList.ClearSelection()
            row.Selected = True
            Assert.Equal({"Conn record is deleted."}, MessagesDuring(Sub() conn.ToolStripMenuItemDelete.PerformClick()))
            Assert.DoesNotContain("Stand-in", conn.DtGridVw_ConnList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
            Assert.DoesNotContain("Stand-in", File.ReadAllText(configFile))
        Finally
            File.WriteAllText(configFile, before)
        End Try
    End Sub

    <Fact>
    Public Sub ScadaConnect_ComesBackWithItsDeviceAddressAtTheNextStart()
        Dim configFile As String = Path.Combine(Path.GetDirectoryName(GetType(frmMainConnection).Assembly.Location), "ConnConfig", "ConnConfig.xml")
        Dim before As String = File.ReadAllText(configFile)
        Dim port As Integer
        Dim device As Process = StartDevice(54289, port)
        Try
            conn.RdBtn_Scada.Checked = True
            conn.NumericUpDown3.Value = port
            conn.NmUpDown_DevID_Scada.Value = 7
            conn.Btn_Connect.PerformClick()
            Pump(300)
            Dim again As New frmMainConnection
            again.Show()
            Pump(200)
            Assert.Equal(7D, again.NmUpDown_DevID_Scada.Value)
        Finally
            device.Kill()
            File.WriteAllText(configFile, before)
        End Try
    End Sub

    <Fact>
    Public Sub UsbConnect_WithNoDevice_SaysSoAndStaysDisconnected()
        conn.RdBtn_Usb.Checked = True
        conn.Btn_Connect.PerformClick()
        Pump(200)
        Assert.Equal(languageDict("Usbconnectionnotdetected"), conn.TlStrpStsLbl_ConStatus.Text)
        Assert.False(ConnectStatus)
        Assert.True(conn.Btn_Connect.Enabled)
        Assert.Equal(1, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub DeviceListSync_BringsTheLocalListsToTheUpgradeServer()
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim served As String = Path.Combine(Path.GetTempPath(), "wtests_ftp_" & port)
        Directory.CreateDirectory(Path.Combine(served, "LogFiles"))
        File.WriteAllText(Path.Combine(served, "LogFiles", "ListAllDevices.csv"), "GEN1;server" & vbCrLf)
        File.WriteAllText(Path.Combine(served, "LogFiles", "ListUpdatedDevices.csv"), "")
        Dim local As String = Path.Combine(FilePaths.path_Execute_Folder, "FakeDeviceOps")
        Directory.CreateDirectory(local)
        File.WriteAllText(Path.Combine(local, "ListAllDevices.csv"), "GEN1;local" & vbCrLf & "GEN2;local" & vbCrLf)
        File.WriteAllText(Path.Combine(local, "ListUpdatedDevices.csv"), "GEN3;updated" & vbCrLf)
        Dim ftp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -d " & served & " -w -u FTP_USER_PLACEHOLDER -P FTP_PASSWORD_PLACEHOLDER") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim before As String = Global.My.Settings.UpgradeServer
        Try
            WaitForPort(port)
            Global.My.Settings.UpgradeServer = "ftp://127.0.0.1:" & port
            syncLocalAllDevicesFileWithServer()
            syncLocalUpdatedDevicesFileWithServer()
            Assert.Equal({"GEN1;server", "GEN2;local"}, File.ReadAllLines(Path.Combine(served, "LogFiles", "ListAllDevices.csv")))
            Assert.Equal({"GEN3;updated"}, File.ReadAllLines(Path.Combine(served, "LogFiles", "ListUpdatedDevices.csv")))
            Assert.Equal("", File.ReadAllText(Path.Combine(local, "ListAllDevices.csv")))
        Finally
            Global.My.Settings.UpgradeServer = before
            ftp.Kill()
            Directory.Delete(served, True)
            Directory.Delete(local, True)
        End Try
    End Sub

    Private Shared Sub WaitForPort(ByVal port As Integer)
        For i = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>The serial reply parser: a read reply that counts no data bytes ends at its checksum.</summary>
    <Fact>
    Public Sub ReadReply_WithNoDataBytes_EndsAtItsChecksum()
        Dim parser As New ModBusHandle
        Dim buf(255) As Byte
        Dim crc As Integer = &HFFFF
        For Each b As Byte In {1, 3, 0}
            crc = parser.CheckCRC(b, crc)
        Next
        Dim result As Byte = 0
        For Each b As Byte In {1, 3, 0, CByte(crc And 255), CByte(crc >> 8)}
            result = parser.ModBusReceiveDataHandle(b, buf, 1)
        Next
        Assert.Equal(1, result)
    End Sub

    <Fact>
    Public Sub TcpConnect_StoresTheNetworkDelaySetOnTheForm()
        Dim before As Integer = Global.My.Settings.MbIpNtwrkDly_UsrSet
        Dim port As Integer
        Dim device As Process = StartDevice(54289, port)
        Try
            conn.NumUpDwn_NetworkDly_Tcp.Value = 250
            ConnectTcp("127.0.0.1", port)
            conn.Close()
            Assert.Equal(250, Global.My.Settings.MbIpNtwrkDly_UsrSet)
        Finally
            device.Kill()
            Global.My.Settings.MbIpNtwrkDly_UsrSet = before
        End Try
    End Sub

End Class
