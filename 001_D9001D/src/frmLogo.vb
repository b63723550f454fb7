Namespace D9001D
''' <summary>
''' The logo dialog. The device windows create it into MBVariable.FrmLogo and open it with
''' ShowDialog; nothing else of it is called.
''' </summary>
Public Class frmLogo
    Inherits System.Windows.Forms.Form

End Class
End Namespace
