Imports System.IO
Imports D9001D
Imports Xunit

' The dialogs the device windows share (issue: dialogs and helper windows), each opened as its
' caller opens it and answered as a user would.
<Collection("Program")>
Public Class DialogTests
    Implements IDisposable

    Public Sub New()
        Assert.True(InitializeProgram())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub PassFrm_RefusesAWrongPasswordAndAcceptsTheRightOne()
        Dim passForm As New PassFrm With {.PassWord = "4-test-only"}
        Answering("4-test-ONLY", Sub() passForm.ShowDialog())
        Assert.False(passForm.GetSetPassMatch)
        Answering("4-test-only", Sub() passForm.ShowDialog())
        Assert.True(passForm.GetSetPassMatch)
    End Sub

    <Fact>
    Public Sub AboutMenu_ShowsTheProgramsVersion()
        Dim window As New MainFrm_DKG255
        window.Show()
        Pump(200)
        Dim shownVersion As String = Nothing
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick, Sub()
                                  For Each about As AboutFrm In Application.OpenForms.OfType(Of AboutFrm)().ToList()
                                      shownVersion = about.Lbl_About_Version.Text
                                      about.Btn_About_OK.PerformClick()
                                  Next
                              End Sub
        look.Start()
        window.AboutToolStripMenuItem.PerformClick()
        look.Stop()
        Assert.Equal(GetType(AboutFrm).Assembly.GetName().Version.ToString(), shownVersion)
    End Sub

    <Fact>
    Public Sub UploadLogo_APickedPictureFillsTheLogoBuffer()
        Dim picture As String = Path.Combine(Path.GetTempPath(), "wtests_logo.png")
        Using bmp As New Bitmap(128, 64)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 0, 0, 8, 8)   ' the top left corner is dark
            End Using
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.Show()
        MBVariable.FrmLogo.LoadLogoImage(picture)   ' what Open does with the picked file
        ' The top row of the screen is the last byte row; its first columns are dark, the rest light.
        Dim memory = MBVariable.FrmLogo.Logo.GLCD_MEMORY
        Assert.Equal(CByte(&HFF), memory.MemBuff(0, 0))
        Assert.Equal(CByte(0), memory.MemBuff(0, 100))
        Assert.Equal(CByte(0), memory.MemBuff(7, 0))
    End Sub

    <Fact>
    Public Sub SenderEditor_SaveAs_AddsTheCurveToTheProgramsSenders()
        Dim sensorFile As String = Path.Combine(Path.GetDirectoryName(GetType(AddNewCurveFrm).Assembly.Location), "Sensor", "Sensor_D500.xml")
        Dim before As String = File.ReadAllText(sensorFile)
        Dim senders As Integer = MainControlModule.allSenderDict.Count
        Try
            Dim table(7, 15, 1) As Short
            For i = 0 To 15
                table(2, i, 0) = CShort(10 * i + 5)
                table(2, i, 1) = CShort(100 * i)
            Next
            Dim editor As New SenderChart_Glb_D700
            editor.getSenderPgIdx = 2
            editor.getSetSenderTable = table
            editor.Show()
            Pump(200)
            Answering("Stand-in curve", Sub() editor.Btn_SndChrt_SaveAs.PerformClick())
            Assert.Equal("Stand-in curve", MainControlModule.allSenderDict(senders))
            Assert.True(MainControlModule.SndPresTypeStrXML.Contains("Stand-in curve"))
            Assert.Equal(1500, MainControlModule.listOfSenderValuesDict.Last()(155))
            Assert.Contains("Stand-in curve", File.ReadAllText(sensorFile))
        Finally
            File.WriteAllText(sensorFile, before)
            If MainControlModule.allSenderDict.Count > senders Then
                MainControlModule.allSenderDict.Remove(senders)
                MainControlModule.allSenderTypeDict.Remove(senders)
                MainControlModule.SndPresTypeStrXML.Remove("Stand-in curve")
                MainControlModule.listOfSenderValuesDict.RemoveAt(MainControlModule.listOfSenderValuesDict.Count - 1)
            End If
        End Try
    End Sub

End Class
