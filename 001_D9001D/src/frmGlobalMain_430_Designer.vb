Namespace D9001D
'2015-02-06 Partial class file so Visual Designer works.
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

End Class
End Namespace
