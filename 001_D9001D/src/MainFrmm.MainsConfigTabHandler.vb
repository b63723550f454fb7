' Mirrors the mains configuration tab selection onto the configuration tree. Each of the six named
' tab pages selects, by position, a child of the third root node, Nodes(2), and the tree then
' takes focus. Nothing happens while AllEvntEnb is False.
Namespace D9001D
Partial Public Class MainFrmm

    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name
                    ' Children 0 through 5 must exist under Nodes(2), otherwise the indexer throws
                    ' ArgumentOutOfRangeException.
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_MainsCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_MainsCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_MainsCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_MainsCnfgCurr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
                Case TbPg_MainsContactorBlock.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(5)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
