Namespace D9001D
Partial Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    Friend WithEvents TlStrpSprtr2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpSprtr3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
