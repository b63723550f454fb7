' Lets the user pick the interface language. On load it sets its own captions from languageDict
' and lists the names held in dictLngNameFromXML. When the user confirms a choice, it stores the
' chosen name in softwareLanguageStr and ends the message loop of the current thread.
Imports D9001D.MainControlModule
Namespace D9001D
Public Class LanguageForm

    ''' <summary>
    ''' Any error here is swallowed unless debugEnable is set, in which case it is shown with the
    ''' method path.
    ''' </summary>
    Private Sub LanguageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ChangeComponentName()

            ' The list is cleared first so reloading the form does not duplicate entries; only the
            ' name strings, not the integer keys, are listed.
            Me.cmbBx_LngSelect.Items.Clear()
            'To List all available language name in the xml file
            For Each kvp As KeyValuePair(Of Integer, String) In dictLngNameFromXML
                Me.cmbBx_LngSelect.Items.Add(kvp.Value)

            Next
        Catch ex As Exception
            If (debugEnable = True) Then
                MessageBox.Show("LanguageForm/LanguageForm_Load()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)


            End If

        End Try
    End Sub

    ''' <summary>
    ''' An exception thrown by a lookup here is caught by the Try block of the load handler that
    ''' calls it.
    ''' </summary>
    Private Sub ChangeComponentName()
        Me.Text = languageDict("LngSlct")

        Me.lbl_LngSelect.Text = languageDict("Language")

        Me.Button1.Text = languageDict("OK")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SelectedIndex is -1 when nothing is chosen, so the user is warned and the form stays
        ' open.
        If (Me.cmbBx_LngSelect.SelectedIndex < 0) Then
            MessageBox.Show(languageDict("LngFrmMsg1"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return

        End If

        Dim messageStr As String = ""

        messageStr = languageDict("LngFrmMsg2") & vbCrLf
        messageStr = messageStr & languageDict("LngFrmMsg3")
        Dim ret As System.Windows.Forms.DialogResult = MessageBox.Show(messageStr, "Rainbow Plus", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        If (ret = Windows.Forms.DialogResult.OK) Then
            Dim curSelectLng As String = ""
            curSelectLng = Me.cmbBx_LngSelect.SelectedItem

            ' Only OK changes the shared language string, and ExitThread then ends the thread's
            ' message loop rather than just closing this form; Cancel closes the form and leaves
            ' softwareLanguageStr as it was.
            softwareLanguageStr = curSelectLng
            Application.ExitThread()


        Else

            Me.Close()

            Return
        End If

    End Sub
End Class
End Namespace
