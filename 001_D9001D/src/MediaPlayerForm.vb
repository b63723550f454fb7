Namespace D9001D
Public Class MediaPlayerForm

    Private Sub MediaPlayerForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The video path comes from FilePaths.
        AxWindowsMediaPlayer1.URL = FilePaths.path_VideoForManuelBootMode
    End Sub

    Private Sub MediaPlayerForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Application.Exit closes every open form, so closing this window ends the whole tool. The
        ' closing that Application.Exit itself causes does not call it again (Mono would recurse).
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
End Class
End Namespace
