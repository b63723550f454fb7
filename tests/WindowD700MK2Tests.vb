Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D700MK2's jobs (issue 32), run against the device stand-in (type code 55042).
<Collection("Program")>
Public Class WindowD700MK2Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D700MK2))
        RunOn(55042, values, job)
    End Sub

    <Fact>
    Public Sub OpensFromTheConnectionWindow_AndShowsTheRegistersOnItsOwnTimer()
        ' Genset L1-N voltage 230.5 V (&H2806).
        Run({"10246=2305"},
            Sub(frm)
                WaitUntil(Function() frm.Lbl_Gen_Val_V_L1N.Text = "230.5")
                Assert.Equal("230.5", frm.Lbl_Gen_Val_V_L1N.Text)
                frm.TrVw_MainScd.SelectedNode = frm.TrVw_MainScd.Nodes(2)
                Assert.Equal(2, frm.TbCntrl_AllViewScd.SelectedIndex)
            End Sub)
    End Sub

End Class
