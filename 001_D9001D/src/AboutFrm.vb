Namespace D9001D
''' <summary>
''' About box of the device windows' About menu, opened as the default instance. It shows what the
''' assembly says of itself.
''' </summary>
Public Class AboutFrm

    Private Sub AboutFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = MainControlModule.languageDict("About")
        Catch ex As Exception
            ' Without a loaded language the designer's caption stays.
        End Try
        ' An assembly without a title attribute shows its name.
        If My.Application.Info.Title <> "" Then
            Me.Lbl_About_Product.Text = My.Application.Info.Title
        Else
            Me.Lbl_About_Product.Text = My.Application.Info.AssemblyName
        End If
        Me.Lbl_About_Version.Text = My.Application.Info.Version.ToString()
        Me.Lbl_About_Copyright.Text = My.Application.Info.Copyright
        Me.Lbl_About_Company.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub Btn_About_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_About_OK.Click
        Me.Close()
    End Sub
End Class
End Namespace
