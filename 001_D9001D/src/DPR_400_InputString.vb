' Hooks the form's Load event to a handler that does nothing.
Namespace D9001D
Public Class DPR_400_InputString

    Private Sub DPR_400_InputString_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
