''' <summary>
''' Turns a click on the time-adjust button into one of two events, picked by which radio button is
''' checked, and passes along the click's sender and arguments.
''' </summary>
Public Class DK_AdjustRTC
    Public Event Btn_Cnfg_Mdl_TimeAdjClick_PC_Time As EventHandler
    Public Event Btn_Cnfg_Mdl_TimeAdjClick_User_Time As EventHandler
    Private Sub Btn_Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If RdBtn_Cnfg_MdPcTm.Checked = True Then
            RaiseEvent Btn_Cnfg_Mdl_TimeAdjClick_PC_Time(sender, e)
        End If
        ' This is a separate If, not an ElseIf, so if neither radio button is checked, no event is
        ' raised.
        If RdBtn_Cnfg_MdUsrTm.Checked = True Then
            RaiseEvent Btn_Cnfg_Mdl_TimeAdjClick_User_Time(sender, e)
        End If
    End Sub
End Class
