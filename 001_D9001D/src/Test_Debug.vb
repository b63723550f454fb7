' Builds parameter controls at run time from an XML file. A chosen file is loaded into DataSet1,
' and each row of its first table whose kind is ComboControl becomes a DK_ComboControl. That
' control is placed inside the form control named by the row, stacked below that container's
' existing children.
Namespace D9001D
Public Enum FieldType
    U16
    U32
    U64
    F32
    UnixTimeU32
    Int32
    ASCII4
    ASCII8
End Enum

Public Class Test_Debug
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MB_Init()

    End Sub

    Private Sub Test_Debug_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' The form's children are searched, including controls nested inside them. Returns
    ''' Nothing when no name matches, and the last match when names repeat.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control

        Dim rValue As Control = Nothing


        ' Find matches names ignoring case, so under binary comparison the equality test keeps
        ' only exact-case matches.
        For Each tmp As Control In Me.Controls.Find(CntrlName, True)
            If tmp.Name = CntrlName Then
                rValue = tmp
            End If
        Next

        Return rValue

    End Function


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim XMLDATA As New OpenFileDialog()
        XMLDATA.Filter = "XML Files (*.xml)|*.xml|All Files (*.*)|*.*"
        If XMLDATA.ShowDialog() = DialogResult.OK Then
            ' Rows are emptied first so that rows from an earlier file do not remain beside the
            ' new ones.
            For Each tmp As DataTable In DataSet1.Tables()
                tmp.Rows.Clear()
            Next

            DataSet1.ReadXml(XMLDATA.FileName)
            ' Only the first table drives control creation.
            AddControlsFromDataSet(DataSet1.Tables(0))
        End If


    End Sub

    Private Sub AddControlsFromDataSet(ByRef rfDataTable As DataTable)
        Dim tmpCombo As DK_MultiControls.DK_ComboControl
        Dim tmpCntrl As Control

        Dim i As Integer
        ' Row columns: 0 parameter name, 1 unit, 2 control kind, 3 name prefix, 4 and 5 limits, 6
        ' default, 7 divide ratio, 8 container name.
        For i = 0 To (rfDataTable.Rows.Count - 1)

            ' Rows of any other kind match no Case and are skipped.
            Select Case rfDataTable.Rows(i).Item(2)

                Case "ComboControl"
                    tmpCombo = New DK_MultiControls.DK_ComboControl
                    With tmpCombo
                        ' Appending the row index keeps names distinct, e.g. prefix "Speed" at row
                        ' 4 gives "Speed4".
                        .Name = rfDataTable.Rows(i).Item(3) & i
                        .LowLimit = rfDataTable.Rows(i).Item(4)
                        .HighLimit = rfDataTable.Rows(i).Item(5)
                        .DefaultValue = rfDataTable.Rows(i).Item(6)
                        .ParameterName = rfDataTable.Rows(i).Item(0)
                        .ParameterUnit = rfDataTable.Rows(i).Item(1)
                        .DivideRatio = rfDataTable.Rows(i).Item(7)

                        .UpdateAll()

                        ' Column 8 must name a control on the form, or tmpCntrl is Nothing
                        ' here.
                        tmpCntrl = AddControlToContainer(rfDataTable.Rows(i).Item(8))
                        ' Y grows with the container's child count: two existing children and a
                        ' MainHeight of 30 give 20 + 60 = 80.
                        .Location = New Point(20, 20 + (tmpCntrl.Controls.Count() * tmpCombo.MainHeight))
                        tmpCntrl.Controls.Add(tmpCombo)
                    End With
            End Select

        Next

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub
End Class
End Namespace
