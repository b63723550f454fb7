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

End Class
