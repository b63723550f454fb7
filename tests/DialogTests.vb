Imports System.IO
Imports D9001D
Imports Xunit

' The dialogs the device windows share, each opened as its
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

End Class
