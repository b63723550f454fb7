Imports System.IO
Imports D9001D
Imports DK_MultiControls
Imports Xunit

' frmGlobalMain_440's job, run against the device stand-in (type code 54336): the polled
' monitoring pages, and the configuration page its device file DeviceFiles/DKM440.xml builds.
<Collection("Program")>
Public Class Window440Tests

    ' Four feeders; floats high word first: Main V L1 230.0 V, I L1 12.5 A, THD V L1 3.5 %, maximum V
    ' L1 231.0 V; alarm bit 0; 2nd current harmonic L1 5.5 %; Main imported kWh L1 1234; network IP
    ' 192.168.1.10 in the configuration block.
    Private Shared ReadOnly Device As String() = {"61=4", "100=17254", "180=16712", "2300=16480", "500=17255", "16916=1",
                                                 "2400=55", "904=1234", "28930=43200", "28931=2561"}

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesValuesAndTheTreeSwitchesPages()
        RunOn(Of frmGlobalMain_440)(54336, Device,
            Sub(frm)
                Dim main As Control = frm.TabPg_Measurements.Controls(0)
                Dim maxAvg As DK_MaximumAverageValues_440 = CType(frm.TabPg_MaxAvgVal.Controls(0), DK_MaximumAverageValues_440)
                Dim energy As DK_Energy_440 = CType(frm.TabPg_Energy.Controls(0), DK_Energy_440)
                ' Under load one read of a poll once showed another read's words (the alarm block among
                ' the maximum values), so the values are waited for together.
                WaitUntil(Function() Find(Of Label)(main, "lbl_VL_1").Text = "230.0" AndAlso maxAvg.getVaL1 = 231.0F AndAlso energy.P_L1 = 1234UL)
                Assert.Equal("12.50", Find(Of Label)(main, "lbl_IL_1").Text)
                Assert.Equal(Color.ForestGreen, Find(Of Label)(frm.TabPg_States.Controls(0), "L1").ForeColor)
                Assert.Equal("3.5", Find(Of Label)(frm.TabPg_THD.Controls(0), "lblValL1").Text)
                Assert.Equal(55US, Find(Of DK_HRM_440)(frm, "hrmElement2").getVal_I1)
                Assert.Equal(231.0F, maxAvg.getVaL1)
                Assert.Equal(1234UL, energy.P_L1)
                Assert.Contains("ANA BARA L1 YÜKSEK GERİLİM ALARMI", frm.Lbl_Alarm_Val_Alarm.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(7)
                Assert.Same(frm.TabPg_Energy, frm.Tab_Scada.SelectedTab)
            End Sub)
    End Sub

    ' The feeder count register decides the panels: with twelve, feeder 12's measurements (V L1 at
    ' register 174) and feeder 9's exported kWh (P L1 at 900 + &H94 + &H2BC) reach their own panels.
    <Fact>
    Public Sub Monitoring_WithTwelveFeedersTheLastFeedersShowTheirValues()
        RunOn(Of frmGlobalMain_440)(54336, {"61=12", "174=17254", "1748=99"},
            Sub(frm)
                Dim f12 As Control = frm.TabPg_Measurements.Controls(12)
                Dim f9Export As DK_Energy_440 = CType(frm.TabPg_Energy.Controls(19), DK_Energy_440)
                WaitUntil(Function() Find(Of Label)(f12, "lbl_VL_1").Text = "230.0" AndAlso f9Export.P_L1 = 99UL)
                Assert.Equal(13, frm.TabPg_States.Controls.Count)
                Assert.Equal(99UL, f9Export.P_L1)
                Assert.Equal(0UL, CType(frm.TabPg_Energy.Controls(18), DK_Energy_440).P_L1)
            End Sub)
    End Sub

    ' The Main panel's tan values L1 to L3 (20.0, 24.0 and 28.0 %) follow the frequencies, at
    ' registers 272 to 277; its current L1 (12.5 A) is no tan value.
    <Fact>
    Public Sub Monitoring_TheMainTanValuesShowTheirOwnRegisters()
        RunOn(Of frmGlobalMain_440)(54336, {"61=4", "180=16712", "272=16800", "274=16832", "276=16864"},
            Sub(frm)
                WaitUntil(Function() Find(Of Label)(frm.TabPg_Measurements.Controls(0), "lbl_IL_1").Text = "12.50")
                Assert.Equal("20.0%", Find(Of Label)(frm, "lblTan_L1").Text)
                Assert.Equal("24.0%", Find(Of Label)(frm, "lblTan_L2").Text)
                Assert.Equal("28.0%", Find(Of Label)(frm, "lblTan_L3").Text)
            End Sub)
    End Sub

    ' An energy counter spans four registers, low word first: 1 in its third register is 2^32.
    <Fact>
    Public Sub Monitoring_AnEnergyCounterPast32BitsKeepsItsHighWords()
        RunOn(Of frmGlobalMain_440)(54336, {"61=4", "904=1234", "906=1"},
            Sub(frm)
                Dim energy As DK_Energy_440 = CType(frm.TabPg_Energy.Controls(0), DK_Energy_440)
                WaitUntil(Function() energy.P_L1 <> 0UL)
                Assert.Equal(4294968530UL, energy.P_L1)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationPage_ReadFromTheDeviceEditedAndWrittenBack()
        RunOn(Of frmGlobalMain_440)(54336, Device,
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Dim ip As DK_IPSelectControl = Find(Of DK_IPSelectControl)(frm, "IPS_Cntrl_NetworkIP")
                Assert.Equal("192.168.1.10", ip.IPasString)
                ip.IPasString = "192.168.1.20"
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal(&H1401US, Register(28931))
            End Sub)
    End Sub

    ' The .prm file the window saves opens the window offline; one with a wrong checksum is refused.
    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensOfflineAndACorruptOneIsRefused()
        Dim prm As String = DialogFile("w440_" & Guid.NewGuid().ToString("N") & ".prm")
        Try
            RunOn(Of frmGlobalMain_440)(54336, Device,
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    frm.Btn_RdFrmDev.PerformClick()
                    Answering(prm, Sub() frm.Btn_WrToFile.PerformClick())
                End Sub)
            Dim conn As New frmMainConnection
            conn.Show()
            Answering(prm, Sub() conn.btn_Return.PerformClick())
            Dim offline As frmGlobalMain_440 = Application.OpenForms.OfType(Of frmGlobalMain_440)().First()
            offline.Main_TabLeft.SelectedIndex = 1
            Dim ip As DK_IPSelectControl = Find(Of DK_IPSelectControl)(offline, "IPS_Cntrl_NetworkIP")
            Assert.Equal("192.168.1.10", ip.IPasString)
            Dim bytes() As Byte = File.ReadAllBytes(prm)
            bytes(10) = CByte(bytes(10) Xor 1)
            File.WriteAllBytes(prm, bytes)
            Assert.Contains("File is wrong or corrupt!", Answering(prm, Sub() offline.Btn_RdFrmFile.PerformClick()))
            Assert.Equal("192.168.1.10", ip.IPasString)
            offline.Dispose()
            conn.Dispose()
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindow()
        RunOn(Of frmGlobalMain_440)(54336, Device,
            Sub(frm)
                frm.ExitToolStripMenuItem.PerformClick()
                Pump(200)
                Assert.True(frm.IsDisposed)
                Assert.False(AllLoopEnable)
                AllLoopEnable = True
            End Sub)
    End Sub

End Class
