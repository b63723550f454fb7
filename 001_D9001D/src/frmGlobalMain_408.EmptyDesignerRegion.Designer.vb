Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


End Class
End Namespace
