' Mirrors a tab choice in the digital output tab control onto a child of top-level tree node 6 and
' then focuses the tree, gated by the shared AllEvntEnb flag like the other tab handlers.
Namespace D9001D
Partial Public Class MainFrmm

    ''' <summary>
    ''' Children of tree node 6 are, in order: standard outputs, two extension blocks, then LEDs at
    ''' index 3.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            ' For example, the LED tab selects Nodes(6).Nodes(3), and a page whose Name matches no
            ' case leaves the selection unchanged.
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_DigOUTExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_DigOUTExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
                Case TbPg_DigOUTLedCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(3)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
End Class
End Namespace
