Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_DPR400's jobs, run against the device stand-in (type code 54272) and
' offline from a .prm file it saved itself.
<Collection("Program")>
Public Class WindowDPR400Tests

    ' The device's type word (20603, which the window saves in its .prm files), transformers
    ' (VT 100/100, CT 5/5 A: the window divides by the VT secondary on opening) and matrix row
    ' table (input 1 enabled, word 5056).
    Private Shared ReadOnly Device() As String = {"20603=54272", "1035=100", "1036=100", "1037=5", "5056=1"}

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_DPR400))
        ' As a freshly started program has it: opening a .prm file leaves the offline flag set.
        MBVariable.workOfflineDKM411 = False
        ' The window is closed as its user closes it, while its scada timer polls.
        RunOn(Of frmGlobalMain_DPR400)(54272, Device.Concat(values).ToArray(), Sub(frm)
                                                                               job(frm)
                                                                               frm.Close()
                                                                           End Sub)
    End Sub

    ' Reading values into the parameter group box (a ComboBoxSTD of DeviceFiles/DK0201.xml) raises
    ' the window's UpdateCntrlEnableOrNot, whose message boxes name the controls of its group box.
    Private Shared Sub ReadFromDevice(ByVal frm As frmGlobalMain_DPR400)
        MessagesDuring(Sub() frm.Btn_RdFrmDev.PerformClick())
    End Sub

    ' A parameter control built from DeviceFiles/DK0201.xml.
    Private Shared Function Parameter(Of T As Control)(ByVal frm As frmGlobalMain_DPR400, ByVal name As String) As T
        Return Find(Of T)(frm.Pnl_Main, name)
    End Function

    <Fact>
    Public Sub Monitoring_ShowsTheDevicesMeasurementsAndTheTreeSwitchesPages()
        ' L1 voltage 230.1 V, L1 current 12.3 A.
        Run({"20480=2301", "20486=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_V_V1N.Text = "230.1V")
                Assert.Equal("230.1V", frm.Lbl_Mains_Val_V_V1N.Text)
                Assert.Equal("12.3A", frm.Lbl_Mains_Val_A_I1.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(1)
                Assert.Same(frm.TabPg_Counters, frm.Tab_Scada.SelectedTab)
                frm.TrVw_Configuration.SelectedNode = frm.TrVw_Configuration.Nodes(0).Nodes(0)
                Assert.Equal("Parameters", Find(Of TabControl)(frm.Pnl_Main, "Tbp_Controls_Module").SelectedTab.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceEditedAndWrittenBack()
        ' Word 67 (byte 134) holds the page's number box; word 1245 (byte 2490) the auto reclose
        ' 1P wait time of protection group A, in hundredths.
        Run({"67=77", "1245=150"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                ReadFromDevice(frm)
                Assert.Equal("Read Successfull", frm.TlStrp_ReadState.Text)
                Dim nud As DK_MultiControls.DK_NumericUpDown = Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word134")
                Assert.Equal(77, nud.ReadValue)
                Assert.Equal(1.5D, frm.NumericUpDown129.Value)
                Assert.Equal("1.50", frm.NumericUpDown129.Text)
                nud.ReadValue = 78
                frm.NumericUpDown129.Value = 2.5D
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({78US, 250US}, {Register(67), Register(1245)})
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensAgainOnlineAndOffline()
        Dim prm As String = DialogFile("wdpr400_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"67=5"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    ReadFromDevice(frm)
                    Dim nud As DK_MultiControls.DK_NumericUpDown = Parameter(Of DK_MultiControls.DK_NumericUpDown)(frm, "NUD_Cntrl_Word134")
                    nud.ReadValue = 9
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() frm.Btn_WrToFile.PerformClick()))
                    nud.ReadValue = 1
                    Answering(prm, Sub() frm.Btn_RdFrmFile.PerformClick())
                    Assert.Equal(9, nud.ReadValue)
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_DPR400 = Application.OpenForms.OfType(Of frmGlobalMain_DPR400)().Single()
            Assert.Equal(9, Parameter(Of DK_MultiControls.DK_NumericUpDown)(offline, "NUD_Cntrl_Word134").ReadValue)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim csv As String = DialogFile("wdpr400_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            ' Every record the stand-in serves holds event 5 (Power On) and a V1 of 231.0 V (word 26).
            Run({"5123=5", "5146=2310"},
                Sub(frm)
                    frm.Btn_ReadEventLogFromDevice.PerformClick()
                    Assert.Equal("Event Read Finished", frm.TlStrp_ReadState.Text)
                    Assert.Equal(32, frm.Dgv_Events.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                    Answering(csv, Sub() frm.Btn_WriteEventsToFile.PerformClick())
                    Assert.Contains("""Power On""", File.ReadAllText(csv))
                    Assert.Contains("V1 :231", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

    ' VT 11000/100 and CT 5000/1 A give an active ratio of 5500000, the top power band: five digits
    ' are cut. A total power of 1234 on the screen is 0 MW; 123 in the event records is 6765 MW.
    <Fact>
    Public Sub TopPowerBand_CutsFiveDigitsOnTheScreenAndInTheEventLog()
        Run({"1035=11000", "1036=100", "1037=5000", "1038=0", "20528=1234", "5123=5", "5168=123"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Mains_Val_kW_Tot.Text.EndsWith("MW"))
                Assert.Equal("0MW", frm.Lbl_Mains_Val_kW_Tot.Text)
                frm.Btn_ReadEventLogFromDevice.PerformClick()
                Assert.EndsWith("Tot P :6765", CStr(frm.Dgv_Events.Rows(0).Cells(8).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub RestartDevice_ConfirmedSendsTheCommandAndClosesTheWindow_RefusedSendsNothing()
        Run({},
            Sub(frm)
                frm.Tmr_Scada.Stop()
                Assert.Single(MessagesDuring(Sub() frm.RestartDeviceToolStripMenuItem.PerformClick()))
                Assert.Equal(0US, Register(16398))
                Assert.False(frm.IsDisposed)
                Answering("", Sub() frm.RestartDeviceToolStripMenuItem.PerformClick())
                Assert.True(frm.IsDisposed)
                Assert.False(ConnectStatus)
                ConnectStatus = True   ' the window marks the link closed after the command; the stand-in is read once more
                Assert.Equal(9876US, Register(16398))
            End Sub)
    End Sub

    <Fact>
    Public Sub RestartDevice_ConfirmedWhilePollingLeavesTheClosedWindowsTimerOff()
        Run({},
            Sub(frm)
                Assert.True(frm.Tmr_Scada.Enabled)
                Answering("", Sub() frm.RestartDeviceToolStripMenuItem.PerformClick())
                Assert.True(frm.IsDisposed)
                Assert.False(frm.Tmr_Scada.Enabled)
                ConnectStatus = True   ' the window marks the link closed after the command
            End Sub)
    End Sub

    <Fact>
    Public Sub ColdLoadPickup_ThirdSetIsWrittenToItsOwnWords()
        ' Words 1739 and 2187 (bytes 3478 and 4374) hold the same field of cold load pickup sets
        ' B and C, in hundredths.
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                ReadFromDevice(frm)
                frm.NumericUpDown257.Value = 1.2D
                frm.NumericUpDown259.Value = 3.4D
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({120US, 340US}, {Register(1739), Register(2187)})
            End Sub)
    End Sub

    <Fact>
    Public Sub Connection_OverTcpShowsItsTypeInTheStatusStrip()
        Run({}, Sub(frm) Assert.Same(MBVariable.CnctTypImg(1), frm.TlStrpLbl_CnctType.BackgroundImage))
    End Sub

    <Fact>
    Public Sub Matrix_AParameterFileReplacesTheMarksOnTheScreen()
        Dim prm As String = DialogFile("wdpr400_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            Run({"20588=2", "20589=1"},
                Sub(frm)
                    frm.Btn_RdFrmDev.PerformClick()
                    Assert.Equal({"Write OK!"}, Answering(prm, Sub() frm.Btn_WrToFile.PerformClick()))
                    ' Marked after the save: input 1 drives output 1.
                    frm.DataGrid_Matix.Rows(0).Cells(0).Value = "▪"
                    Answering(prm, Sub() frm.Btn_RdFrmFile.PerformClick())
                    Assert.Equal("", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                End Sub)
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub Matrix_ReadFromTheDeviceClearedAndWrittenBack()
        ' Two inputs and one output; output 1 driven by input 1.
        Run({"20588=2", "20589=1", "4416=1"},
            Sub(frm)
                frm.BtnReadMatrix.PerformClick()
                Assert.Equal("▪", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                frm.BtnClearScreen.PerformClick()
                Assert.Equal("", frm.DataGrid_Matix.Rows(0).Cells(0).Value)
                frm.BtnWriteMatrix.PerformClick()
                Assert.Equal(0US, Register(4416))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_OpenedOfflineIsSavedAgainToANewFileThatOpensWithTheSameValues()
        Dim prm As String = DialogFile("wdpr400_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim again As String = DialogFile("wdpr400_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            ' Word 1245: the auto reclose 1P wait time of protection group A, in hundredths.
            Run({"1245=150"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    ReadFromDevice(frm)
                    Answering(prm, Sub() frm.Btn_WrToFile.PerformClick())
                End Sub)
            ' As a freshly started program has it: no device's type words read.
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            Dim conn As New frmMainConnection
            conn.Show()
            Pump(200)
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_DPR400 = Application.OpenForms.OfType(Of frmGlobalMain_DPR400)().Single()
            Assert.Equal(1.5D, offline.NumericUpDown129.Value)
            offline.NumericUpDown129.Value = 2.5D
            Assert.Equal({"Write OK!"}, Answering(again, Sub() offline.Btn_WrToFile.PerformClick()))
            offline.Dispose()
            conn.Show()
            Pump(200)
            Answering(again, Sub() conn.btn_Return.PerformClick())
            offline = Application.OpenForms.OfType(Of frmGlobalMain_DPR400)().Single()
            Assert.Equal(2.5D, offline.NumericUpDown129.Value)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
            File.Delete(again)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordProtectionEnable_AsksForThePasswordAndARefusedOneLeavesItOff()
        Run({},
            Sub(frm)
                Assert.True(frm.PassPrtctEnbl)
                Answering("not-the-password", Sub() frm.EnableTlStrpMnItm.PerformClick())
                Assert.False(frm.PassPrtctEnbl)
                Assert.False(frm.EnableTlStrpMnItm.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_WritesTheActiveGroupComboAndAUserStringWithATurkishLetter()
        ' Word 75 (byte 150) holds the active group combo; input 1 (word 76, 0: user function 1)
        ' keeps its user string from byte 176 (word 88), one byte a character.
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                ReadFromDevice(frm)
                MessagesDuring(Sub() Parameter(Of DK_MultiControls.DK_ComboBox_Std)(frm, "CB_Cntrl_ActiveParamGroup").ReadValue = 2)
                Parameter(Of DK_MultiControls.DK_InputController411)(frm, "IC_Cntrl_Input1").GetUserString = "şA".ToCharArray()
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal("Write Successfull", frm.TlStrp_ReadState.Text)
                Assert.Equal({2US, &H415FUS}, {Register(75), Register(88)})
            End Sub)
    End Sub

    <Fact>
    Public Sub Matrix_RowOfAnInputAfterADisabledOneCarriesItsOwnName()
        ' Two inputs, only input 2 enabled in the row table.
        Run({"20588=2", "5056=2"}, Sub(frm) Assert.Equal("INPUT02", frm.DataGrid_Matix.Rows(0).HeaderCell.Value))
    End Sub

End Class
