' Mirrors a tab choice in the communication tab control onto the main configuration tree: the
' matching child of top-level node 7 is selected and the tree takes focus, but only while the
' shared AllEvntEnb flag is True.
Namespace D9001D
Partial Public Class MainFrmm

    ''' <summary>
    ''' Communication tabs map to children 0 to 7 of tree node 7. Inserting a top-level tree node
    ''' before index 7 shifts every hard-coded index in these handlers.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            ' Pages are matched by Name, not by tab index, so reordering the tab pages keeps each
            ' mapping; a name with no matching case leaves the tree selection as it was.
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(2)
                Case TbPg_ComCnfgDns.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(3)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(4)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(5)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(6)
                Case TbPg_ComCnfgWifi.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(7)
            End Select
            ' Runs after every enabled tab change, whether or not a case matched.
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
