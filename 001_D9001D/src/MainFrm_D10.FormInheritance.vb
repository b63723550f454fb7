Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

End Class
End Namespace
