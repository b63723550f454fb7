Imports System.IO
Imports D9001D
Imports Xunit

' What the tests of the two device windows share: the connection window's Connect and Disconnect as
' the user presses them, a button or menu item pressed with its dialogs answered, and a register of
' the stand-in read back through the program's own Modbus read.
Public Module WindowJobs

    Public Function Connect(Of T As Form)(ByVal port As Integer, ByRef conn As frmMainConnection) As T
        InitializeProgram()
        conn = New frmMainConnection
        conn.Show()
        Pump(200)
        conn.RdBtn_Network.Checked = True
        conn.ChckBox_ScadaCancel.Checked = False
        conn.TxtBx_ConMngr_MbIpAdr.Text = "127.0.0.1"
        conn.NumUpDwn_MBPort.Value = port
        conn.Btn_Connect.PerformClick()
        Pump(1500)
        WaitUntil(Function() Application.OpenForms.OfType(Of T)().Any())
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    Public Sub Disconnect(ByVal frm As Form, ByVal conn As frmMainConnection)
        frm.Dispose()
        If conn.IsDisposed Then Return
        conn.Visible = True
        conn.Btn_Disconnect.PerformClick()
        Pump(200)
    End Sub

    ''' <summary>
    ''' Clicks a button or menu item of a device window, waits until its timer has run the request
    ''' (a file dialog may take long to list a folder), and hands back what its message boxes said.
    ''' </summary>
    Public Function Press(ByVal item As Object, Optional ByVal file As String = Nothing) As String
        Dim window As Object = WindowOf(item)
        Return String.Join("|", Answering(file, Sub()
                                                   item.PerformClick()
                                                   Dim until As Date = Date.Now.AddSeconds(60)
                                                   Do
                                                       Pump(100)
                                                   Loop While window.RequestPending AndAlso Date.Now < until
                                               End Sub))
    End Function

    Private Function WindowOf(ByVal item As Object) As Form
        If TypeOf item Is Control Then Return CType(item, Control).FindForm()
        Dim top As ToolStripItem = CType(item, ToolStripItem)
        While top.OwnerItem IsNot Nothing
            top = top.OwnerItem
        End While
        Return top.Owner.FindForm()
    End Function

    Public Function Register(ByVal address As Integer) As UInt16
        SetMBVars(CUShort(address), 1, 1)
        Glb_ReadHoldingRegister()
        Return MBRdRegBuf(0)
    End Function

    ''' <summary>Runs a job on the device window T that the connection window opens for a fresh stand-in of the type code, holding the values given.</summary>
    Public Sub RunOn(Of T As Form)(ByVal typeCode As Integer, ByVal values As String(), ByVal job As Action(Of T))
        Dim port As Integer
        Dim conn As frmMainConnection = Nothing
        Dim device As Process = StartDevice(typeCode, port, ValuesFile(values))
        Dim frm As T = Nothing
        Try
            frm = Connect(Of T)(port, conn)
            job(frm)
        Finally
            ' Also after a failed job: a window left polling a stopped device would stop the next tests with its error box.
            If frm IsNot Nothing Then Disconnect(frm, conn)
            If conn IsNot Nothing Then conn.Dispose()
            device.Kill()
        End Try
    End Sub

    Public Function ValuesFile(ByVal ParamArray lines() As String) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

End Module

' MainFrm_DKG255's jobs, run against the device stand-in (type code 53845).
<Collection("Program")>
Public Class WindowDKG255Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_DKG255))
        RunOn(53845, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurementsAndTheState()
        Run({"10242=2305", "10244=15000", "10246=500", "10248=4"},
            Sub(frm)
                frm.TbCntrl_MainsCnfg.SelectedIndex = 0
                Pump(3000)
                Assert.Equal("230.5 V", frm.Lbl_Gen_Val_AvgVolt.Text)
                Assert.Equal("1500 Rpm", frm.Lbl_Gen_Val_Rpm.Text)
                Assert.Equal("50 Hz", frm.Lbl_Gen_Val_Freq.Text)
                Assert.Equal(" ● Engine nominal speed mode running", frm.Lbl_State_Val.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromDeviceAndWriteBack()
        Run({"9=1000", "27=1"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(1000D, frm.NumUpDwn_IdleSpeed.Value)
                Assert.True(frm.ChckBx_RpmReadFromCanBus.Checked)
                frm.NumUpDwn_IdleSpeed.Value = 1200
                Press(frm.Btn_WrToDev)
                frm.PollingTimer.Stop()
                Assert.Equal(1200US, Register(9))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("dkg255_saved.prm")
        IO.File.Delete(file)
        Run({},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NumUpDwn_NominalSpeed.Value = 1800
                Assert.Equal("WriteOK", Press(frm.Btn_WrToFile, file))
                Assert.Equal(70, New FileInfo(file).Length)
                frm.NumUpDwn_NominalSpeed.Value = 1500
                Assert.Equal("ReadOK!", Press(frm.Btn_RdFrmFile, file))
                Assert.Equal(1800D, frm.NumUpDwn_NominalSpeed.Value)
            End Sub)
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Answering(file, Sub() conn.btn_Return.PerformClick())
        Dim offline As MainFrm_DKG255 = Application.OpenForms.OfType(Of MainFrm_DKG255)().Single()
        Assert.Equal(1800D, offline.NumUpDwn_NominalSpeed.Value)
        Assert.True(offline.Btn_WrToFile.Enabled)
        offline.Dispose()
        conn.Dispose()
        IO.File.Delete(file)
    End Sub

    ' Saving over a longer file leaves a file of the saved length, which opens again.
    <Fact>
    Public Sub SaveToFile_OverALongerFileOpensAgain()
        Dim file As String = DialogFile("dkg255_over.prm")
        IO.File.WriteAllBytes(file, New Byte(99) {})
        Run({},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                frm.NumUpDwn_NominalSpeed.Value = 1800
                Assert.EndsWith("WriteOK", Press(frm.Btn_WrToFile, file))
                Assert.Equal(70, New FileInfo(file).Length)
                frm.NumUpDwn_NominalSpeed.Value = 1500
                Assert.Equal("ReadOK!", Press(frm.Btn_RdFrmFile, file))
                Assert.Equal(1800D, frm.NumUpDwn_NominalSpeed.Value)
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ResetAlarmsAndResetAll_WriteTheirCommandRegisters()
        Run({},
            Sub(frm)
                Assert.Equal("Write OK... ", Press(frm.ResetAlarmsToolStripMenuItem))
                Assert.Equal("Write OK... ", Press(frm.ResetAllToolStripMenuItem))
                frm.PollingTimer.Stop()
                Assert.Equal(1US, Register(8194))
                Assert.Equal(1US, Register(8195))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReturnFactorySettings_WritesItsCommandRegister()
        Run({},
            Sub(frm)
                Assert.Equal("Write OK... ", Press(frm.ReturnFactorySettingsToolStripMenuItem))
                frm.PollingTimer.Stop()
                Assert.Equal(1US, Register(8193))
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindowAndStopsTheModbusLoops()
        Run({},
            Sub(frm)
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromFile_RefusesAFileOfAnotherLength()
        Dim file As String = DialogFile("dkg255_long.prm")
        IO.File.WriteAllBytes(file, New Byte(71) {})
        Run({},
            Sub(frm)
                frm.NumUpDwn_NominalSpeed.Value = 1700
                Assert.Equal("Fileiswrongorcorrupt!", Press(frm.Btn_RdFrmFile, file))
                Assert.Equal(1700D, frm.NumUpDwn_NominalSpeed.Value)
            End Sub)
        IO.File.Delete(file)
    End Sub

End Class
