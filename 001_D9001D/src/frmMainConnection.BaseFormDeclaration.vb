Namespace D9001D
Partial Class frmMainConnection
    Inherits System.Windows.Forms.Form

End Class
End Namespace
