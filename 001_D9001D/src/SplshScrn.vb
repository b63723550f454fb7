' Sealed class that handles its own base-class Load event.
Namespace D9001D
Public NotInheritable Class SplshScrn

    Private Sub D700Sw_SplshScrn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
End Namespace
