' Keeps the configuration tree in step with the engine configuration tab strip. When the selected
' tab changes, the matching child of the tree's fourth root node is selected and the tree then
' gets focus. All of this is gated by the shared AllEvntEnb flag.
Namespace D9001D
Partial Public Class MainFrmm

    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        ' While AllEvntEnb is False the tab change is ignored, so neither the tree selection nor
        ' the focus moves.
        If AllEvntEnb Then
            ' Tabs are matched by their Name string. A tab whose name matches no case leaves
            ' SelectedNode unchanged but still reaches the focus call below.
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    ' Nodes(3) is the fourth root node, and its children are picked by position 0
                    ' through 11 in tab order. At least twelve children must exist there or the
                    ' Nodes indexer throws ArgumentOutOfRangeException, and reordering either the
                    ' tabs or the tree nodes breaks the pairing.
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)
                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)
                Case TbPg_EngineCnfgMpu.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)
                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)
                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)
                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)
                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)
                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)
                Case TbPg_EngineCnfgFan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)
                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)
                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)
            End Select
            ' Runs after every tab change while events are enabled, whether or not a case matched,
            ' so focus always moves to the tree.
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
