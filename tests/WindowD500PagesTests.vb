Imports D9001D
Imports Xunit

' The configuration pages of MainFrm_D500 ("read the configuration from the device and
' write it back") load and store every field: the combo boxes hold the items the window's code
' indexes, and ModBusRam's sender and user page lists are filled, so no page stops at a throw.
<Collection("Program")>
Public Class WindowD500PagesTests

    ' The electronic block (CnfgElcPrm) from register 256: its mark, SRegParam(2) the genset nominal
    ' voltage in tenths at 276, SRegParam(47) the genset connection type at 321, BitParam(0) at 376
    ' with bit 2 the genset breaker aux alarm level; the program block's mark at 128.
    Private ReadOnly ConfigValues() As String = {"128=43690", "256=43690", "276=2305", "321=3", "376=4"}

    ''' <summary>Runs the job on the window connected to a stand-in holding the values, with a list for the message boxes it raises.</summary>
    Private Sub OnWindow(ByVal job As Action(Of MainFrm_D500, List(Of String)))
        OnDevice(Sub(frm, port) job(frm, New List(Of String)), ConfigValues)
    End Sub

    <Fact>
    Public Sub ReadFromDevice_RaisesNoBox_AndFillsTheFieldsAfterTheFormerThrowPoint()
        OnWindow(Sub(frm, said)
                     said.AddRange(Answering("", Sub()
                                                     Click(frm.Btn_RdFrmDev)
                                                     WaitUntil(Function() frm.NumUpDwn_Cnfg_GnNomVlt1.Value = 230.5D)
                                                 End Sub))
                     Assert.Empty(said)
                     Assert.Equal(1, frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex)
                     Assert.Equal(3, frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
                     Assert.Equal(230.5D, frm.NumUpDwn_Cnfg_GnNomVlt1.Value)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WriteToDevice_AComboValueReachesItsRegister()
        OnWindow(Sub(frm, said)
                     Click(frm.Btn_RdFrmDev)
                     WaitUntil(Function() frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1)
                     frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
                     said.AddRange(Answering("", Sub()
                                                     Click(frm.Btn_WrToDev)
                                                     Pump(3000)
                                                 End Sub))
                     ' Read back from the device: bit 2 of the register is now clear.
                     frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
                     Click(frm.Btn_RdFrmDev)
                     WaitUntil(Function() frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0)
                     Assert.Equal(0, frm.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex)
                     Assert.Empty(said)
                 End Sub)
    End Sub

    ''' <summary>Reads the device (its zero limits load as -100.0, the lowest their registers hold), picks another value at the end of the genset page and one on the output page, writes, and reads back.</summary>
    <Fact>
    Public Sub WriteToDevice_SendsTheGensetPageToItsEnd_AndTheOutputs()
        OnWindow(Sub(frm, said)
                     said.AddRange(Answering("", Sub()
                                                     Click(frm.Btn_RdFrmDev)
                                                     WaitUntil(Function() frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 3)
                                                     frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 5
                                                     frm.CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex = 300
                                                     Click(frm.Btn_WrToDev)
                                                     Pump(3000)
                                                     frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
                                                     frm.CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex = 0
                                                     Click(frm.Btn_RdFrmDev)
                                                     WaitUntil(Function() frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 5)
                                                 End Sub))
                     Assert.Equal(5, frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
                     Assert.Equal(300, frm.CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
                     Assert.Empty(said)
                 End Sub)
    End Sub

    ''' <summary>The unit function and the J1939 engine brand stand in the middle of the module and engine pages; values at the pages' ends reach the device with them.</summary>
    <Fact>
    Public Sub WriteToDevice_SendsTheModuleAndEnginePagesToTheirEnds()
        OnWindow(Sub(frm, said)
                     said.AddRange(Answering("", Sub()
                                                     Click(frm.Btn_RdFrmDev)
                                                     WaitUntil(Function() frm.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 3)
                                                     frm.CmbBx_Cnfg_UntFnctntly.SelectedIndex = 2
                                                     frm.NumUpDwn_Cnfg_DtLogPeriod.Value = 7
                                                     frm.CmbBx_EngBrnd_J1939.SelectedIndex = 5
                                                     frm.ChckBx_Cnfg_Srvc3_Rst.Checked = True
                                                     Click(frm.Btn_WrToDev)
                                                     Pump(3000)
                                                     frm.CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                                                     frm.NumUpDwn_Cnfg_DtLogPeriod.Value = 0
                                                     frm.CmbBx_EngBrnd_J1939.SelectedIndex = 0
                                                     frm.ChckBx_Cnfg_Srvc3_Rst.Checked = False
                                                     Click(frm.Btn_RdFrmDev)
                                                     WaitUntil(Function() frm.ChckBx_Cnfg_Srvc3_Rst.Checked)
                                                 End Sub))
                     Assert.Equal("Remote Start", frm.CmbBx_Cnfg_UntFnctntly.Text)
                     Assert.Equal(7D, frm.NumUpDwn_Cnfg_DtLogPeriod.Value)
                     Assert.Equal("PERKINS", frm.CmbBx_EngBrnd_J1939.Text)
                     Assert.True(frm.ChckBx_Cnfg_Srvc3_Rst.Checked)
                     Assert.Empty(said)
                 End Sub)
    End Sub

    ''' <summary>The synchronization block from register 1408: its mark, SRegParam(17) the synchronization timer at 1443, SRegParam(81) the phase offset, shown 60 below its register, at 1507.</summary>
    <Fact>
    Public Sub Synchronization_ReadFromDeviceAndWrittenBack()
        OnDevice(Sub(frm, port)
                     Dim said As List(Of String) = Answering("", Sub()
                                                                     Click(frm.Btn_RdFrmDev)
                                                                     WaitUntil(Function() frm.nmUpDown_SynchronizationTimer.Value = 45D)
                                                                     frm.nmUpDown_SynchronizationTimer.Value = 50D
                                                                     Click(frm.Btn_WrToDev)
                                                                     WaitUntil(Function() DeviceRegister(port, 1443) = 50)
                                                                 End Sub)
                     Assert.Equal(-15D, frm.nmUpDown_PhaseOfset.Value)
                     Assert.Equal(50, DeviceRegister(port, 1443))
                     Assert.Equal(45, DeviceRegister(port, 1507))
                     Assert.Empty(said)
                 End Sub, "128=43690", "1408=43690", "1443=45", "1507=45")
    End Sub

End Class
