Namespace D9001D
Partial Class MainFrm_D10
    Inherits System.Windows.Forms.Form

End Class
End Namespace
