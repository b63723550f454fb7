' Mirrors a tab choice in the digital input tab control onto the main configuration tree by
' selecting the matching child of top-level node 5 and then focusing the tree; nothing happens
' while AllEvntEnb is False.
Namespace D9001D
Partial Public Class MainFrmm

    ''' <summary>
    ''' Standard inputs take children 0 and 1 of tree node 5, and extension inputs take 2 to 5; the
    ''' tree must keep that order.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            ' For example, choosing the first extension tab (TbPg_DigINExt1Cnfg) selects
            ' Nodes(5).Nodes(2), because the two standard pages come first.
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
                Case TbPg_DigINStd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(1)
                Case TbPg_DigINExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(2)
                Case TbPg_DigINExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(3)
                Case TbPg_DigINExt3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(4)
                Case TbPg_DigINExt4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(5)
            End Select
            ' Focus moves to the tree even if no case matched.
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
