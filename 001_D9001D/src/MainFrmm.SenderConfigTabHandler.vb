' Maps the eight sender configuration tab pages onto the children of the fifth root node of the
' configuration tree, Nodes(4). It selects the child whose position follows the sender's tab order
' and then focuses the tree, provided AllEvntEnb is True.
Namespace D9001D
Partial Public Class MainFrmm

    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    ' Sender 1 maps to child 0 and sender 8 to child 7, so the node index is
                    ' always the sender number minus one. Eight children must exist under
                    ' Nodes(4).
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
                Case TbPg_Snd4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(3)
                Case TbPg_Snd5Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(4)
                Case TbPg_Snd6Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(5)
                Case TbPg_Snd7Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(6)
                Case TbPg_Snd8Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(7)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
