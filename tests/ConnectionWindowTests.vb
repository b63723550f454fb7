Imports D9001D
Imports Xunit

' The program's start and the connection window's jobs.
<Collection("Program")>
Public Class ConnectionWindowTests

    <Fact>
    Public Sub Start_LoadsTheLanguageAndTheConnectionWindowShowsItsTexts()
        Assert.True(InitializeProgram())
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(300)
        Assert.Equal(languageDict("WorkOffline"), Find(Of Button)(conn, "btn_Return").Text)
        Assert.Equal("Work Offline", Find(Of Button)(conn, "btn_Return").Text)
        conn.Close()
    End Sub

End Class
