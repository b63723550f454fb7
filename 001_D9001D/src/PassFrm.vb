Namespace D9001D
''' <summary>
''' Password dialog of the device windows. The caller shows it modally and reads GetSetPassMatch
''' after it closes; only OK with the entered text equal to PassWord gives True.
''' </summary>
Public Class PassFrm

    ''' <summary>
    ''' The password the entry is compared with. The program names none: while it is Nothing or
    ''' empty, no entry matches.
    ''' </summary>
    Public Property PassWord As String

    Private _passMatch As Boolean = False
    ''' <summary>
    ''' True only after OK with a matching entry. Every ShowDialog starts it at False again, so a
    ''' window that keeps one instance never reads an earlier match.
    ''' </summary>
    Public Property GetSetPassMatch() As Boolean
        Get
            Return _passMatch
        End Get
        Set(value As Boolean)
            _passMatch = value
        End Set
    End Property

    Private Sub PassFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChangeComponentLanguage()
    End Sub

    Private Sub PassFrm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TxtBx_Pass.Focus()
    End Sub

    Private Sub PassFrm_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Each showing starts empty and unmatched.
        If Me.Visible Then
            _passMatch = False
            TxtBx_Pass.Text = ""
        End If
    End Sub

    Private Sub Btn_Pass_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pass_OK.Click
        _passMatch = Not String.IsNullOrEmpty(PassWord) AndAlso String.Equals(TxtBx_Pass.Text, PassWord, StringComparison.Ordinal)
        TxtBx_Pass.Text = ""
        If _passMatch Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub Btn_Pass_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pass_Cancel.Click
        _passMatch = False
        TxtBx_Pass.Text = ""
        Me.Close()
    End Sub

    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = MainControlModule.languageDict("PasswordProtection")
            Me.Lbl_Pass.Text = MainControlModule.languageDict("UserPassword")
            Me.Btn_Pass_OK.Text = MainControlModule.languageDict("OK")
            Me.Btn_Pass_Cancel.Text = MainControlModule.languageDict("Cancel")
        Catch ex As Exception
            If False Then 'setting true will give you an error msg
                MessageBox.Show("PassFrm/ChangeComponentLanguage() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
