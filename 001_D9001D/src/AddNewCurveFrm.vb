Imports System.IO
Imports System.Reflection
Imports System.Xml

Namespace D9001D
''' <summary>
''' Save As of the sender-curve editors: stores the editor's 16 points under a new name in
''' Sensor\Sensor_D500.xml and in the sender lists of MainControlModule, which the program loads
''' from that file at start, so the windows' sender lists and CompareSender know the new curve.
''' </summary>
Public Class AddNewCurveFrm

    Private _senderPgNoIdx As Integer
    Private _sndTyp As Integer
    ''' <summary>
    ''' X in ohm, Y in tenths, the same scale as the sender table.
    ''' </summary>
    Private _resVal(15) As Decimal
    Private _phyVal(15) As Decimal

    Public Sub New(ByVal SenderPgNoIdx As Integer, ByVal SndTyp As Integer, ByVal ResVal() As Decimal, ByVal PhyVal() As Decimal)
        ' This call is required by the designer.
        InitializeComponent()
        _senderPgNoIdx = SenderPgNoIdx
        _sndTyp = SndTyp
        For i = 0 To 15
            _resVal(i) = ResVal(i)
            _phyVal(i) = PhyVal(i)
        Next
    End Sub

    Private Sub AddNewCurveFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChangeComponentLanguage()
    End Sub

    Private Sub Btn_Curve_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Curve_OK.Click
        Try
            ' Without a name the dialog stays open.
            If TxtBx_CurveName.Text.Trim() = "" Then Exit Sub
            AddCurve(TxtBx_CurveName.Text.Trim())
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub Btn_Curve_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Curve_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The new sender takes the next number, as the loader numbers the file's rows from 0.
    ''' </summary>
    Private Sub AddCurve(ByVal CurveName As String)
        Dim SndNo As Integer = MainControlModule.allSenderDict.Count
        Dim senderVal_dict As New Dictionary(Of Integer, Integer)

        SaveCurveToXML(SndNo, CurveName)

        For y = 0 To 15
            senderVal_dict(CInt(_resVal(y))) = CInt(_phyVal(y))
        Next
        MainControlModule.allSenderDict.Add(SndNo, CurveName)
        MainControlModule.allSenderTypeDict.Add(SndNo, _sndTyp)
        MainControlModule.listOfSenderValuesDict.Add(senderVal_dict)
        '0 - ambient/outset press; 1 - ambient/outset temper; 2 - ambient/outset perc.
        Select Case _sndTyp
            Case 0
                MainControlModule.SndPresTypeStrXML.Add(CurveName)
            Case 1
                MainControlModule.SndTempTypeStrXML.Add(CurveName)
            Case 2
                MainControlModule.SndPercTypeStrXML.Add(CurveName)
        End Select
    End Sub

    ''' <summary>
    ''' Appends one SensorType to the file. An existing SensorType is copied for the layout, so the
    ''' new entry has the same elements as the others: its first three values are number, name and
    ''' type (the columns the loader reads), and its Values hold 16 points of (number, ohm, value).
    ''' </summary>
    Private Sub SaveCurveToXML(ByVal SndNo As Integer, ByVal CurveName As String)
        Dim locationPath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
        Dim senderSubfolder As String = locationPath & "\Sensor"
        Dim senderFile As String = senderSubfolder & "\Sensor_D500.xml"
        Dim xmlDoc As New XmlDocument()
        Dim rootNode As XmlNode
        Dim tmplNode As XmlNode = Nothing
        Dim newNode As XmlElement
        Dim valuesNode As XmlNode

        If File.Exists(senderFile) Then
            xmlDoc.Load(senderFile)
            tmplNode = xmlDoc.SelectSingleNode("/SENSOR/SensorType")
        Else
            Directory.CreateDirectory(senderSubfolder)
            xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        End If
        rootNode = xmlDoc.SelectSingleNode("/SENSOR")
        If rootNode Is Nothing Then
            rootNode = xmlDoc.AppendChild(xmlDoc.CreateElement("SENSOR"))
        End If

        ' A copy serves only when its Values hold 16 points of three values each.
        If tmplNode IsNot Nothing Then
            valuesNode = tmplNode.SelectSingleNode("Values")
            If valuesNode Is Nothing OrElse valuesNode.ChildNodes.Count < 16 OrElse valuesNode.ChildNodes.Item(0).ChildNodes.Count < 3 Then
                tmplNode = Nothing
            End If
        End If

        If tmplNode IsNot Nothing Then
            newNode = CType(tmplNode.CloneNode(True), XmlElement)
            Dim leafs As New List(Of XmlNode)
            For Each chld As XmlNode In newNode.ChildNodes
                If chld.NodeType = XmlNodeType.Element And chld.Name <> "Values" Then leafs.Add(chld)
            Next
            If leafs.Count > 0 Then leafs(0).InnerText = SndNo.ToString()
            If leafs.Count > 1 Then leafs(1).InnerText = CurveName
            If leafs.Count > 2 Then leafs(2).InnerText = _sndTyp.ToString()
            valuesNode = newNode.SelectSingleNode("Values")
            For y = 0 To 15
                valuesNode.ChildNodes.Item(y).ChildNodes.Item(1).InnerText = CInt(_resVal(y)).ToString()
                valuesNode.ChildNodes.Item(y).ChildNodes.Item(2).InnerText = CInt(_phyVal(y)).ToString()
            Next
        Else
            newNode = xmlDoc.CreateElement("SensorType")
            AddXmlValue(xmlDoc, newNode, "No", SndNo.ToString())
            AddXmlValue(xmlDoc, newNode, "Name", CurveName)
            AddXmlValue(xmlDoc, newNode, "Type", _sndTyp.ToString())
            valuesNode = newNode.AppendChild(xmlDoc.CreateElement("Values"))
            For y = 0 To 15
                Dim pointNode As XmlNode = valuesNode.AppendChild(xmlDoc.CreateElement("Point"))
                AddXmlValue(xmlDoc, pointNode, "No", y.ToString())
                AddXmlValue(xmlDoc, pointNode, "Key", CInt(_resVal(y)).ToString())
                AddXmlValue(xmlDoc, pointNode, "Value", CInt(_phyVal(y)).ToString())
            Next
        End If
        rootNode.AppendChild(newNode)
        xmlDoc.Save(senderFile)
    End Sub

    Private Sub AddXmlValue(ByVal xmlDoc As XmlDocument, ByVal parentNode As XmlNode, ByVal Name As String, ByVal Value As String)
        Dim valNode As XmlElement = xmlDoc.CreateElement(Name)
        valNode.InnerText = Value
        parentNode.AppendChild(valNode)
    End Sub

    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = MainControlModule.languageDict("SaveAs")
            Me.Btn_Curve_OK.Text = MainControlModule.languageDict("OK")
            Me.Btn_Curve_Cancel.Text = MainControlModule.languageDict("Cancel")
        Catch ex As Exception
            If False Then 'setting true will give you an error msg
                MessageBox.Show("AddNewCurveFrm/ChangeComponentLanguage() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
