Imports System.IO
Imports D9001D
Imports Xunit

' The dialogs of the device window MainFrm_D500, each opened from the window's
' own menu or button against the device stand-in, answered as a user would, and checked by what
' the window reads back from it.
<Collection("Program")>
Public Class WindowD500DialogTests

    ''' <summary>
    ''' Runs a job that shows a dialog of type T modally; once the dialog is on the screen, the
    ''' user's part is played on it (once).
    ''' </summary>
    Friend Shared Sub WhenShown(Of T As Form)(ByVal job As Action, ByVal user As Action(Of T))
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick, Sub()
                                  Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                  If dlg IsNot Nothing Then
                                      look.Stop()
                                      user(dlg)
                                  End If
                              End Sub
        look.Start()
        Try
            job()
        Finally
            look.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Password_AWrongOneIsRefusedByTheModeMenuAndTheConfigurationTab()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True   ' protection on, as the user left it
        Try
            OnDevice(Sub(frm, port)
                         Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                         Assert.False(frm.DisableTlStrpMnItm.Checked)
                         Assert.True(Global.My.Settings.UsrSt_PassEnb)
                         Answering("not-the-password", Sub() frm.TbCntrl1_Main.SelectedTab = frm.TbPg_ConfigMain)
                         Assert.NotSame(frm.TbPg_ConfigMain, frm.TbCntrl1_Main.SelectedTab)
                         Assert.False(frm.CnfgModeEnable)
                     End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

    <Fact>
    Public Sub SenderCurve_SavedAsANewCurveInTheEditorShowsInTheSendersInputTypes()
        Dim sensorFile As String = Path.Combine(Path.GetDirectoryName(GetType(AddNewCurveFrm).Assembly.Location), "Sensor", "Sensor_D500.xml")
        Dim before As String = File.ReadAllText(sensorFile)
        Dim senders As Integer = MainControlModule.allSenderDict.Count
        ' Sender type 1 named as a resistance sender, whose curves the pressure list holds.
        Dim typeNames() As String = ModBusRam.SenderNameStr
        ModBusRam.SenderNameStr = {"---", "Pt1000"}
        Try
            OnDevice(Sub(frm, port)
                         frm.CmbBx_SndTyp_Snd1.SelectedIndex = 1   ' a resistance sender, listed with the pressure curves
                         WhenShown(Of SenderChart_Glb)(Sub() frm.Btn_GrphEdit_Snd1.PerformClick(),
                             Sub(editor)
                                 WhenShown(Of AddNewCurveFrm)(Sub() editor.Btn_SndChrt_SaveAs.PerformClick(),
                                                              Sub(saveAs)
                                                                  saveAs.TxtBx_CurveName.Text = "Stand-in curve"
                                                                  saveAs.Btn_Curve_OK.PerformClick()
                                                              End Sub)
                                 editor.Btn_Snd1Chrt_Cancel.PerformClick()
                             End Sub)
                         Assert.Contains("Stand-in curve", frm.CmbBx_InpTyp_Snd1.Items.Cast(Of String)())
                         Assert.Contains("Stand-in curve", File.ReadAllText(sensorFile))
                     End Sub)
        Finally
            ModBusRam.SenderNameStr = typeNames
            File.WriteAllText(sensorFile, before)
            If MainControlModule.allSenderDict.Count > senders Then
                MainControlModule.allSenderDict.Remove(senders)
                MainControlModule.allSenderTypeDict.Remove(senders)
                MainControlModule.SndPresTypeStrXML.Remove("Stand-in curve")
                MainControlModule.listOfSenderValuesDict.RemoveAt(MainControlModule.listOfSenderValuesDict.Count - 1)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionAndExit_ClosesTheWindow()
        OnDevice(Sub(frm, port)
                     Dim shownVersion As String = Nothing
                     WhenShown(Of AboutFrm)(Sub() frm.AboutToolStripMenuItem.PerformClick(),
                                            Sub(about)
                                                shownVersion = about.Lbl_About_Version.Text
                                                about.Btn_About_OK.PerformClick()
                                            End Sub)
                     Assert.Equal(GetType(AboutFrm).Assembly.GetName().Version.ToString(), shownVersion)
                     frm.ExitToolStripMenuItem.PerformClick()
                     Assert.True(frm.IsDisposed)
                     Assert.False(MBVariable.AllLoopEnable)
                     frm.PollingTimer.Stop()
                     MBVariable.AllLoopEnable = True
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeviceLanguage_UploadedFromAFileReadBackAndWrittenToAFile()
        Dim upload As String = DialogFile("d500_upload.lang")
        Dim saved As String = DialogFile("d500_saved.lang")
        File.Delete(saved)
        OnDevice(Sub(frm, port)
                     ' Three header words, eight pages of 2048 words (page p, word k holds p * 4096 + k), the sum.
                     Using w As New BinaryWriter(File.Create(upload))
                         Dim sum As UInteger = 0
                         For i = 0 To 16386
                             Dim word As UShort = If(i < 3, MBVariable.PrmTypInfo(i), CUShort(((i - 3) \ 2048) * 4096 + (i - 3) Mod 2048))
                             w.Write(word)
                             sum += word
                         Next
                         w.Write(sum)
                     End Using
                     Answering(upload, Sub()
                                           frm.UploadLanguageToolStripMenuItem.PerformClick()
                                           WaitUntil(Function() frm.TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK"))
                                       End Sub)
                     frm.ReadLanguageToolStripMenuItem.PerformClick()
                     WaitUntil(Function() frm.TlStrp_ReadState.Text = "Language Read Finished")
                     Answering(saved, Sub()
                                          frm.WriteLngToFileToolStripMenuItem.PerformClick()
                                          WaitUntil(Function() File.Exists(saved))
                                      End Sub)
                 End Sub)
        ' The stand-in keeps the last page written in its language window, so every page read back is page 7.
        Dim back() As Byte = File.ReadAllBytes(saved)
        Assert.Equal(32778, back.Length)
        Assert.Equal(7 * 4096 + 5, BitConverter.ToUInt16(back, 6 + 2 * (2 * 2048 + 5)))
    End Sub

End Class
