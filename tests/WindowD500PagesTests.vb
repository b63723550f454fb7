Imports System.IO
Imports D9001D
Imports Xunit

' The configuration pages of MainFrm_D500 (issue 6, "read the configuration from the device and
' write it back") load and store every field: the combo boxes hold the items the window's code
' indexes, and ModBusRam's sender and user page lists are filled, so no page stops at a throw.
<Collection("Program")>
Public Class WindowD500PagesTests

    ' The electronic block (CnfgElcPrm) from register 256: its mark, SRegParam(2) the genset nominal
    ' voltage in tenths at 276, SRegParam(47) the genset connection type at 321, BitParam(0) at 376
    ' with bit 2 the genset breaker aux alarm level; the program block's mark at 128.
    Private Const ConfigValues As String = "128=43690" & vbLf & "256=43690" & vbLf & "276=2305" & vbLf & "321=3" & vbLf & "376=4" & vbLf

    ''' <summary>Connects to a stand-in holding the values as a user does, and runs the job on the window with every message box it raises meanwhile.</summary>
    Private Shared Sub OnWindow(ByVal job As Action(Of MainFrm_D500, List(Of String)))
        Assert.True(InitializeProgram())
        Dim values As String = Path.GetTempFileName()
        File.WriteAllText(values, ConfigValues)
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port, values)
        Try
            Dim conn As New frmMainConnection
            conn.Show()
            Find(Of RadioButton)(conn, "RdBtn_Network").Checked = True
            Find(Of NumericUpDown)(conn, "NumUpDwn_MBPort").Value = port
            Dim said As List(Of String) = MessagesDuring(Sub()
                                                            Find(Of Button)(conn, "Btn_Connect").PerformClick()
                                                            WaitUntil(Function() Application.OpenForms.OfType(Of MainFrm_D500).Any())
                                                            Pump(1000)
                                                        End Sub)
            job(Application.OpenForms.OfType(Of MainFrm_D500).First(), said)
            ' The polling timer finishes the request it is serving before the window closes.
            Pump(2000)
        Finally
            For Each w As MainFrm_D500 In Application.OpenForms.OfType(Of MainFrm_D500)()
                w.PollingTimer.Stop()
            Next
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
            device.Kill()
            File.Delete(values)
        End Try
    End Sub

    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(60)
        While Not condition() AndAlso Date.Now < until
            Pump(100)
        End While
    End Sub

    ''' <summary>Clicks a button also where its page is not shown (PerformClick needs it on the screen).</summary>
    Private Shared Sub Click(ByVal btn As Button)
        Assert.True(btn.Enabled)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(btn, {EventArgs.Empty})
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

End Class
