Imports D9001D
Imports Xunit

' MainFrm_D100: no selection opens it; created as the connection window creates its
' siblings, once the stand-in (type code 53504, whose window is MainFrm_D102) is connected.
<Collection("Program")>
Public Class WindowD100Tests

    <Fact>
    Public Sub CreatedAndShown_PollsTheConnectedDevice()
        RunOn(53504, {"10246=2301"},
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Dim frm As New MainFrm_D100
                Dim said As List(Of String) = MessagesDuring(Sub()
                                                                 frm.Show()
                                                                 WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.1")
                                                             End Sub)
                Assert.Empty(said)   ' its pages find the items and ranges they index
                Assert.Equal("230.1", frm.Lbl_Gen_Val_V_L1N.Text)
                frm.PollingTimer.Stop()
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguageFile_SavedOverALongerFile_HasTheSizeTheLoaderNeeds()
        InitializeProgram()
        Dim file As String = DialogFile("d100_saved.lang")
        IO.File.WriteAllBytes(file, New Byte(40000) {})
        Using frm As New MainFrm_D100
            Assert.True(frm.LanguagesSaveToLang(file, New UShort(16383) {}))
        End Using
        Assert.Equal(32778L, New IO.FileInfo(file).Length)
        IO.File.Delete(file)
    End Sub

    ' Each sender's curve button opens the editor on that sender's table page (0 to 2).
    <Fact>
    Public Sub SenderCurveEditors_OpenOnTheirSendersPage()
        RunOn(53504, {},
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Dim frm As New MainFrm_D100
                frm.Show()
                WaitUntil(Function() AllEvntEnb)
                Dim shown As New List(Of Integer)
                Dim look As New Timer With {.Interval = 200}
                AddHandler look.Tick, Sub()
                                          For Each editor As SenderChart_Glb In Application.OpenForms.OfType(Of SenderChart_Glb)().Where(Function(f) f.Visible).ToList()
                                              shown.Add(editor.getSenderPgIdx)
                                              editor.Btn_Snd1Chrt_Cancel.PerformClick()
                                          Next
                                      End Sub
                look.Start()
                frm.Btn_GrphEdit_Snd1.PerformClick()
                frm.Btn_GrphEdit_Snd2.PerformClick()
                frm.Btn_GrphEdit_Snd3.PerformClick()
                look.Stop()
                frm.PollingTimer.Stop()
                frm.Dispose()
                Assert.Equal({0, 1, 2}, shown)
            End Sub)
    End Sub

    ' The last shutdown alarm bit (word 15 bit 15 at &H2917) is alarm 256; the poll goes on to the counters.
    <Fact>
    Public Sub TheLastShutdownAlarm_IsShown_AndTheCountersStillCome()
        RunOn(53504, {"10519=32768", "10616=1234"},
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Using frm As New MainFrm_D100
                    frm.Show()
                    WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "1234")
                    frm.PollingTimer.Stop()
                    Assert.Equal("1234", frm.Lbl_Cntrs_GensRun_Val.Text)
                    Assert.Equal(ModBusRam.AlarmDefStr_D100(255).Trim() & vbCrLf, frm.Lbl_Alarm_Val_ShtDwn.Text)
                End Using
            End Sub)
    End Sub

    ' The page has no DNS box: a write keeps the DNS address read from the device (block 13, word 86).
    <Fact>
    Public Sub WriteToDevice_KeepsTheDnsAddressRead()
        RunOn(53504, Enumerable.Range(1, 15).Select(Function(k) (128 * k) & "=43690").Concat({"1750=12849"}).ToArray(),
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Using frm As New MainFrm_D100
                    frm.Show()
                    WaitUntil(Function() AllEvntEnb)
                    Press(frm.Btn_RdFrmDev)
                    frm.MskdTxtBx_Cnfg_ApnUsrPsw.Text = "pw"
                    Press(frm.Btn_WrToDev)
                    frm.PollingTimer.Stop()
                    Assert.Equal(12849US, Register(1750))
                End Using
            End Sub)
    End Sub

    ' Genset runs (10616/10617, low word first): high word 1 and low word 2 show 65538.
    <Fact>
    Public Sub Counters_ShowTheHighWord()
        RunOn(53504, {"10616=2", "10617=1"},
            Sub(sibling As MainFrm_D102)
                sibling.PollingTimer.Stop()
                sibling.Hide()
                Using frm As New MainFrm_D100
                    frm.Show()
                    WaitUntil(Function() frm.Lbl_Cntrs_GensRun_Val.Text = "65538")
                    frm.PollingTimer.Stop()
                    Assert.Equal("65538", frm.Lbl_Cntrs_GensRun_Val.Text)
                End Using
            End Sub)
    End Sub

End Class
