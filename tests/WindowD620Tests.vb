Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_D620's job, run against the device stand-in (type code 54816), and the
' configuration page and .prm file it rests on, online and offline.
<Collection("Program")>
Public Class WindowD620Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_D620))
        RunOn(54816, values, job)
    End Sub

    ' The one parameter of DeviceFiles/D620.xml: word 64 of the configuration.
    Private Shared Function Word64(ByVal frm As Form) As NumericUpDown
        Return Find(Of NumericUpDown)(Find(Of Control)(frm, "NUD_Cntrl_Word64"), "nmUpDw_Prm")
    End Function

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesReadingsAndTheTreeSwitchesPages()
        Run({"10927=1500", "11204=53512", "10373=1", "10504=5", "5124=12"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0   ' the window opens on the left page used last (D411_Selected_Page)
                WaitUntil(Function() frm.Lbl_Gnrl_Rpm_Val.Text = "1500")
                Assert.Equal("1500", frm.Lbl_Gnrl_Rpm_Val.Text)
                Assert.Equal("53.51V", frm.Lbl_Rec1_Val_V_Vout.Text)
                Assert.Equal("1", frm.Lbl_Input_stt_1.Text)
                Assert.Equal("ShutDown:" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & vbCrLf, frm.Lbl_Gnrl_Alarm_Val.Text)
                Assert.Equal("12", frm.Lbl_Time_Val_Hour.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(7)
                Assert.Equal("Rectifiers", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    ' Rectifier 1's first temperature (register 11231) below zero: &HFF06 is -25.0 degrees.
    <Fact>
    Public Sub Monitoring_ARectifierBelowZeroShowsItsNegativeTemperature()
        Run({"11231=65286"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                WaitUntil(Function() frm.Lbl_Val_Rec1_Ntc1.Text = "-25°C")
                Assert.Equal("-25°C", frm.Lbl_Val_Rec1_Ntc1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Configuration_ReadFromTheDeviceAndWrittenBack()
        Run({"64=4660"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 1
                frm.Btn_RdFrmDev.PerformClick()
                Assert.Equal(4660D, Word64(frm).Value)
                Word64(frm).Value = 4661
                frm.Btn_WrToDev.PerformClick()
                Assert.Equal(4661US, Register(64))
            End Sub)
    End Sub

    <Fact>
    Public Sub ParameterFile_SavedByTheWindowOpensOffline()
        Dim prm As String = DialogFile("D620_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim conn As New frmMainConnection
        Try
            Run({"64=4660"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    frm.Btn_RdFrmDev.PerformClick()
                    Assert.Contains("Write OK!", Answering(prm, Sub() frm.Btn_WrToFile.PerformClick()))
                End Sub)
            conn.Show()
            Answering(prm, Sub() Find(Of Button)(conn, "btn_Return").PerformClick())
            Pump(500)
            Assert.Equal(4660D, Word64(Application.OpenForms.OfType(Of frmGlobalMain_D620)().Single()).Value)
        Finally
            For Each offline As Form In Application.OpenForms.OfType(Of frmGlobalMain_D620)().ToList()
                offline.Dispose()
            Next
            conn.Dispose()
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterFile_WithAWrongChecksumIsRefused()
        Dim prm As String = Path.GetTempFileName()
        Try
            Using w As New frmGlobalMain_D620
                MBVariable.DevTypInfo(0) = &HD620
                Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
                Dim bytes() As Byte = File.ReadAllBytes(prm)
                bytes(1000) = CByte(bytes(1000) Xor 1)
                File.WriteAllBytes(prm, bytes)
                Dim loaded As Boolean = True
                Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4095) {})))
                Assert.False(loaded)
            End Using
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFile()
        Dim upload As String = WindowD650Tests.LanguageFile("d620_upload.lang")
        Run({},
            Sub(frm)
                Answering(upload, Sub()
                                      frm.UploadLanguageToolStripMenuItem.PerformClick()
                                      WaitUntil(Function() frm.TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK"))
                                  End Sub)
                Assert.Equal(MainControlModule.languageDict("LngWrToDevOK"), frm.TlStrp_ReadState.Text)
                ' The stand-in keeps the last page written in its language window.
                Assert.Equal(CUShort(7 * 4096 + 5), Register(3072 + 5))
            End Sub)
    End Sub

    ' The event log as frmGlobalMain_D650's: the newest record is index 2, so slot 1 (the
    ' stand-in answers every page from the same registers) is row 1, power on at 08.30.00 on
    ' 16.03.2024, and slot 0 row 2, input 36 at 17.19.30 on 15.03.2024 with the bus bar at 53.5 V.
    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim csv As String = DialogFile("d620_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"11169=2", "3072=36", "3073=35439", "3074=12399", "3075=795", "3076=535", "3104=2048", "3105=17344", "3106=12400"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 0
                    frm.Tab_Scada.SelectedTab = frm.TabPg_Eventlog
                    frm.Btn_ReadEventLogFromDevice.PerformClick()
                    Assert.Equal(400, frm.DtGrdVw_Event.Rows.Count)
                    Assert.Equal("POWER_ON", frm.DtGrdVw_Event.Rows(0).Cells("DtGrd_Col_Event").Value)
                    Assert.Contains("Write OK!", Answering(csv, Sub() frm.Btn_WriteEventsToFile.PerformClick()))
                    Assert.Contains("""002"";""NO_ALR "";""15.03.2024 17.19.30"";""27%"";""3"";""53.5Vdc"";", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

End Class
