Imports System.IO
Imports D9001D
Imports Xunit

' frmGlobalMain_D650's jobs, run against the device stand-in (type code 54864), and the
' configuration page, .prm and language files they rest on.
<Collection("Program")>
Public Class WindowD650Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of frmGlobalMain_D650))
        RunOn(54864, values, job)
    End Sub

    ' The parameter of DeviceFiles/D650.xml on word 64 of the configuration.
    Private Shared Function Word64(ByVal frm As Form) As NumericUpDown
        Return Find(Of NumericUpDown)(Find(Of Control)(frm, "NUD_Cntrl_Word64"), "nmUpDw_Prm")
    End Function

    ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum;
    ' a file of another length when short.
    Friend Shared Function LanguageFile(ByVal name As String, Optional ByVal words As Integer = 16387) As String
        Dim file As String = DialogFile(name)
        Using w As New BinaryWriter(IO.File.Create(file))
            Dim sum As UInteger = 0
            For i = 0 To words - 1
                Dim word As UShort = If(i < 3, 0US, CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
                w.Write(word)
                sum += word
            Next
            w.Write(sum)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub Monitoring_TheTimerShowsTheDevicesReadingsAndTheTreeSwitchesPages()
        Run({"10927=1500", "10504=5", "5124=12"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0   ' the window opens on the left page used last (D411_Selected_Page)
                WaitUntil(Function() frm.Lbl_Gnrl_Rpm_Val.Text = "1500")
                Assert.Equal("1500", frm.Lbl_Gnrl_Rpm_Val.Text)
                Assert.Equal("ShutDown:" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & vbCrLf, frm.Lbl_Gnrl_Alarm_Val.Text)
                Assert.Equal("12", frm.Lbl_Time_Val_Hour.Text)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(7)
                Assert.Equal("Rectifiers", frm.Tab_Scada.SelectedTab.Text)
            End Sub)
    End Sub

    ' Rectifier 1's NTC 1 (11204 + 27) and the average's (11176 + 17) at -5.0 and -1.0 °C.
    <Fact>
    Public Sub Monitoring_RectifierTemperaturesBelowZeroAreShown()
        Run({"11231=65486", "11193=65526"},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                WaitUntil(Function() frm.Lbl_Val_RecG_Ntc1.Text = "-1°C")
                Assert.Equal("-5°C", frm.Lbl_Val_Rec1_Ntc1.Text)
                Assert.Equal("-1°C", frm.Lbl_Val_RecG_Ntc1.Text)
            End Sub)
    End Sub

    ' The sender editor (no page of DeviceFiles/D650.xml opens it) on sender 5, a temperature sender:
    ' OK with the unit switched to mA keeps the resistances in ohm.
    <Fact>
    Public Sub SenderEditor_OkInMilliampsKeepsTheTableInOhm()
        InitializeProgram()
        Dim table(7, 15, 1) As Short
        For k = 0 To 15
            table(4, k, 0) = CShort(100 * (k + 1))
            table(4, k, 1) = CShort(10 * k)
        Next
        Using editor As New SenderChart_D650
            editor.SndTypIx(4) = 1
            editor.getSenderPgIdx = 4
            editor.getSetSenderTable = table
            editor.Show()
            editor.TblLytPnl_SndChrt.Controls.OfType(Of ComboBox)().Single().SelectedIndex = 1
            Assert.Empty(MessagesDuring(Sub() editor.Btn_Snd1Chrt_OK.PerformClick()))
        End Using
        Assert.Equal(100S, table(4, 0, 0))
        Assert.Equal(1600S, table(4, 15, 0))
        Assert.Equal(150S, table(4, 15, 1))
    End Sub

    ' A sender's high alarm text shorter than its 18 places is saved as typed, as its low alarm text is.
    <Fact>
    Public Sub Sender_AShortHighAlarmTextReadsBackAsTyped()
        Using snd As New DK_MultiControls.DK_SenderD650
            snd.MskdTxtBx_HighAlrm_Snd.Text = "Oil hot"
            Assert.Equal("Oil hot", snd.MskdTxtBx_HighAlrm_Snd.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PanelKeys_AreSentToTheDevice()
        Run({},
            Sub(frm)
                frm.Main_TabLeft.SelectedIndex = 0
                frm.Btn_Pnl_Up.PerformClick()
                Assert.Equal(&H200US, Register(&H2001))
                frm.Btn_Pnl_Left.PerformClick()
                Assert.Equal(&H100US, Register(&H2001))
                frm.Btn_Pnl_Right.PerformClick()
                Assert.Equal(&H80US, Register(&H2001))
                frm.Btn_Pnl_Down.PerformClick()
                Assert.Equal(&H400US, Register(&H2001))
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetAlarms_UnlocksTheDeviceAndSendsTheResetCommand()
        Run({"10615=3282"},
            Sub(frm)
                Assert.Equal({"Alarms will be reset.", "Ok."}, Answering("", Sub() frm.ResetAlarmsToolStripMenuItem.PerformClick()))
                Assert.Equal(3282US, Register(8192))
                Assert.Equal(64US, Register(8209))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFile()
        Dim upload As String = LanguageFile("d650_upload.lang")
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

    <Fact>
    Public Sub DeviceLanguage_AFileOfAnotherLengthIsRefusedAndNothingSent()
        Dim upload As String = LanguageFile("d650_short.lang", 100)
        Run({},
            Sub(frm)
                Dim said As List(Of String) = Answering(upload, Sub() frm.UploadLanguageToolStripMenuItem.PerformClick())
                Assert.Contains(MainControlModule.languageDict("Fileiswrongorcorrupt!"), said)
                Assert.Equal(0US, Register(3072 + 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub Clock_SetFromTheChosenDateAndReadBack()
        Run({},
            Sub(frm)
                frm.TrVw_Scada.SelectedNode = frm.TrVw_Scada.Nodes(0).Nodes(2)
                frm.RdBtn_Cnfg_MdPcTm.Checked = False
                frm.DtTmPckr_Cnfg_MdDate.Value = New Date(2026, 3, 5)
                frm.DtTmPckr_Cnfg_MdTime.Value = New Date(2026, 3, 5, 14, 7, 9)
                frm.Btn_Cnfg_Mdl_TimeAdj.PerformClick()
                Assert.Equal({26US, 3US, 5US, 4US, 14US, 7US, 9US}, Enumerable.Range(&H1400, 7).Select(Function(a) Register(a)).ToArray())
                WaitUntil(Function() frm.Lbl_Time_Val_Min.Text = "07")
                Assert.Equal("14:07:09", frm.Lbl_Time_Val_Hour.Text & ":" & frm.Lbl_Time_Val_Min.Text & ":" & frm.Lbl_Time_Val_Sec.Text)
            End Sub)
    End Sub

    ' Confirmed, the restart closes the window through its FormClosing, which shows the program's own
    ' connection window; that path was run by hand (see the report). Refused, nothing is sent.
    <Fact>
    Public Sub RestartDevice_RefusedSendsNothingAndKeepsTheWindow()
        Run({"10615=3282"},
            Sub(frm)
                Assert.Equal({"Device will be restarted."}, MessagesDuring(Sub() frm.RestartDeviceToolStripMenuItem.PerformClick()))
                Assert.False(frm.IsDisposed)
                Assert.Equal(0US, Register(8210))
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
        Dim prm As String = DialogFile("D650_" & Guid.NewGuid().ToString("N") & ".prm")
        Dim conn As New frmMainConnection
        Try
            Run({"64=4660"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 1
                    frm.Btn_RdFrmDev.PerformClick()
                    Assert.Contains("Write OK!", Answering(prm, Sub() frm.Btn_WrToFile.PerformClick()))
                End Sub)
            conn.Show()
            Dim m = Answering(prm, Sub() Find(Of Button)(conn, "btn_Return").PerformClick())
            Pump(500)
            If Not Application.OpenForms.OfType(Of frmGlobalMain_D650)().Any() Then Throw New Exception(String.Join("|", m) & " forms=" & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & ":" & f.Visible)))
            Assert.Equal(4660D, Word64(Application.OpenForms.OfType(Of frmGlobalMain_D650)().Single()).Value)
        Finally
            For Each offline As Form In Application.OpenForms.OfType(Of frmGlobalMain_D650)().ToList()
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
            Using w As New frmGlobalMain_D650
                MBVariable.DevTypInfo(0) = 54864
                Assert.True(w.PrmtrsSaveToPrm(prm, MBVariable.MBWrRegBuf))
                Dim bytes() As Byte = File.ReadAllBytes(prm)
                bytes(1000) = CByte(bytes(1000) Xor 1)
                File.WriteAllBytes(prm, bytes)
                Dim loaded As Boolean = True
                Assert.Equal({"File is wrong or corrupt!"}, MessagesDuring(Sub() loaded = w.PrmtrsLoadToPrm(prm, New Byte(4354) {})))
                Assert.False(loaded)
            End Using
        Finally
            File.Delete(prm)
        End Try
    End Sub

    ' The newest record is index 3, so slot 0 (the stand-in answers every page from the same
    ' registers) is row 3: input 36 at 17.19.30 on 15.03.2024, 27 % depth of discharge, charge stage 3,
    ' bus bar 53.5 V.
    <Fact>
    Public Sub EventLog_ReadFromTheDeviceAndSavedToACsvFile()
        Dim csv As String = DialogFile("d650_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Run({"11169=3", "3072=36", "3073=35439", "3074=12399", "3075=795", "3076=535"},
                Sub(frm)
                    frm.Main_TabLeft.SelectedIndex = 0   ' the window opens on the left page used last (D411_Selected_Page)
                    frm.Tab_Scada.SelectedTab = frm.TabPg_Eventlog
                    frm.Btn_ReadEventLogFromDevice.PerformClick()
                    Assert.Equal(400, frm.DtGrdVw_Event.Rows.Count)
                    Assert.Equal("53.5Vdc", frm.DtGrdVw_Event.Rows(2).Cells("DtGrd_Col_DCBusBarVolt").Value)
                    Assert.Contains("Write OK!", Answering(csv, Sub() frm.Btn_WriteEventsToFile.PerformClick()))
                    Assert.Contains("""003"";""NO_ALR "";""15.03.2024 17.19.30"";""27%"";""3"";""53.5Vdc"";", File.ReadAllText(csv))
                End Sub)
        Finally
            File.Delete(csv)
        End Try
    End Sub

End Class
