Imports System.IO
Imports System.Reflection
Imports D9001D
Imports Xunit

' frmDKM_210's jobs, run against the device stand-in (type code 53776) and offline from a
' .prm file it saved itself. Its page is built from DeviceFiles/DK210_en.xml.
<Collection("Program")>
Public Class WindowDKM210Tests

    ' Parameter 0 (word 0) = 1234, hardware version 3, node record 1 (interface 1, baud 2, node 5),
    ' unique ID's first word &H1234.
    Private Shared ReadOnly Device As String() = {"0=1234", "10610=3", "40960=513", "40961=5", "11590=4660"}

    Private Shared Function Member(ByVal w As frmDKM_210, ByVal name As String) As Object
        Return GetType(frmDKM_210).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(w)
    End Function

    Private Shared Function Parameter0(ByVal w As frmDKM_210) As DK_MultiControls.DK_NumericUpDown
        Return Find(Of DK_MultiControls.DK_NumericUpDown)(w, "NM_Cntrl_Comm_Basic_Parameter0")
    End Function

    <Fact>
    Public Sub Monitoring_TheTimerPollsTheDeviceAndTheTreeSwitchesThePages()
        RunOn(Of frmDKM_210)(53776, Device,
            Sub(w)
                Assert.Equal("Device ID: D210 - HW Ver: 3.0", w.TlStrpLbl1_DeviceID.Text)
                Dim timer As Timer = CType(Member(w, "_PollingTimer"), Timer)
                Assert.True(timer.Enabled)
                Dim page As TabControl = Find(Of TabControl)(w, "TbCntrl_Communication")
                page.Visible = False
                w.TrVw_Configuration.SelectedNode = w.TrVw_Configuration.Nodes(0).Nodes(0)
                Assert.True(page.Visible)
                Assert.Equal("Basic", page.SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        RunOn(Of frmDKM_210)(53776, Device,
            Sub(w)
                w.Btn_RdFrmDev.PerformClick()
                Assert.Equal(1234, Parameter0(w).ReadValue)
                Dim node As DK_MultiControls.DK_DeviceControllerD210 = Find(Of DK_MultiControls.DK_DeviceControllerD210)(w, "DC_Cntrl_Comm_Basic_Device1")
                Assert.Equal(5, node.Node)
                Assert.StartsWith("3412", Find(Of DK_MultiControls.DK_MaskedBoxControl)(w, "NM_Cntrl_Comm_Basic_Engine_UniqueID").ReadValue)
                Parameter0(w).ReadValue = 4321
                node.Node = 7
                w.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", w.TlStrp_ReadState.Text)
                Assert.Equal(4321US, Register(0))
                Assert.Equal(7, Register(40961) And &HFF)
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("DKM210Test_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            RunOn(Of frmDKM_210)(53776, Device,
                Sub(w)
                    w.Btn_RdFrmDev.PerformClick()
                    Assert.Contains("Write OK!", Answering(prm, Sub() w.Btn_WrToFile.PerformClick()))
                    Parameter0(w).ReadValue = 1
                    Assert.Contains("Read OK!", Answering(prm, Sub() w.Btn_RdFrmFile.PerformClick()))
                    Assert.Equal(1234, Parameter0(w).ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Pump(500)
            Dim offline As frmDKM_210 = Application.OpenForms.OfType(Of frmDKM_210)().Single()
            Assert.Equal("Communication", offline.TrVw_Configuration.Nodes(0).Text)
            Assert.Contains("Read OK!", Answering(prm, Sub() offline.Btn_RdFrmFile.PerformClick()))
            Assert.Equal(1234, Parameter0(offline).ReadValue)
            Assert.True(offline.Btn_WrToFile.Enabled)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WriteToFileSavesTheValuesOnScreen()
        Dim prm As String = DialogFile("DKM210Edit_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            RunOn(Of frmDKM_210)(53776, Device,
                Sub(w)
                    w.Btn_RdFrmDev.PerformClick()
                    Parameter0(w).ReadValue = 4321
                    Assert.Contains("Write OK!", Answering(prm, Sub() w.Btn_WrToFile.PerformClick()))
                    Assert.Contains("Read OK!", Answering(prm, Sub() w.Btn_RdFrmFile.PerformClick()))
                    Assert.Equal(4321, Parameter0(w).ReadValue)
                End Sub)
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim w As New frmDKM_210
            MBVariable.DevTypInfo(0) = &HD210
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(100) = CByte(bytes(100) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Dim loaded As Boolean = True
            Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4095) {}, New Byte(4095) {}, New Byte(30) {})))
            Assert.False(loaded)
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_ARefusedFileLeavesTheBuffersAsTheyWere()
        Dim prm As String = Path.GetTempFileName()
        Try
            Dim w As New frmDKM_210
            MBVariable.DevTypInfo(0) = &HD210
            Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(100) = 1                                  ' byte 94 of the first buffer, checksum left as it was
            File.WriteAllBytes(prm, bytes)
            Dim buf(4095) As Byte
            MessagesDuring(Sub() w.PrmtrsLoadToPrm(prm, buf, New Byte(4095) {}, New Byte(30) {}))
            Assert.Equal(CByte(0), buf(94))
            w.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub BootMode_OffOverTcpIp_PressedItUnlocksTheDeviceFirst()
        RunOn(Of frmDKM_210)(53776, Device,
            Sub(w)
                Assert.False(w.BtMdTlStrpMnItm.Enabled)
                w.BtMdTlStrpMnItm.Enabled = True           ' as a USB connection leaves it
                Answering("", Sub() w.BtMdTlStrpMnItm.PerformClick())
                Assert.Equal(3282US, Register(8192))
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutBox_CloseShowsTheConnectionWindow_ExitEndsTheLoops()
        RunOn(Of frmDKM_210)(53776, Device,
            Sub(w)
                Dim shown As Boolean = False
                Dim close As New Timer With {.Interval = 200}
                AddHandler close.Tick, Sub()
                                           For Each about As AboutFrm In Application.OpenForms.OfType(Of AboutFrm)().Where(Function(f) f.Visible).ToList()
                                               shown = True
                                               about.Btn_About_OK.PerformClick()
                                           Next
                                       End Sub
                close.Start()
                w.AboutToolStripMenuItem.PerformClick()
                close.Stop()
                Assert.True(shown)
                w.Close()
                Pump(200)
                Assert.True(w.IsDisposed)
                Assert.Contains(Application.OpenForms.OfType(Of frmMainConnection)(), Function(f) f.Visible)
            End Sub)
        RunOn(Of frmDKM_210)(53776, Device,
            Sub(w)
                w.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(w.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

End Class
