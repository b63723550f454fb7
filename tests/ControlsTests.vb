Imports DK_MultiControls
Imports Xunit

' The controls of DK_MultiControls hold a device register's raw value behind what the user edits.
Public Class ControlsTests

    <Fact>
    Public Sub ComboControl_KeepsTheRawRegisterValueBehindTheScaledBox()
        Dim cc As New DK_ComboControl With {.LowLimit = 0, .HighLimit = 3000, .DefaultValue = 2300, .DivideRatio = 10}
        cc.UpdateAll()
        Assert.Equal(2300, cc.ReadValue)
        cc.ReadValue = 1234
        Assert.Equal(1234, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub ComboControl_HalfRatiosShiftTheSliderByHalfTheRange()
        Dim cc As New DK_ComboControl With {.LowLimit = 0, .HighLimit = 100, .DefaultValue = 20, .DivideRatio = 50}
        cc.UpdateAll()
        Assert.Equal(70, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub ComboControl440_FivefoldRatioScalesTheDefaultWithTheRange()
        Dim cc As New DK_ComboControl440 With {.LowLimit = 20, .HighLimit = 100, .DefaultValue = 50, .DivideRatio = 5}
        cc.UpdateAll()
        Assert.Equal(250, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub IPSelect_TextPackedWordAndBytesAgree()
        Dim ip As New DK_IPSelectControl
        ip.IPasString = "127.1.2.30"
        Assert.Equal(&H7F01021EUI, ip.Value)
        Assert.Equal(New Byte() {127, 1, 2, 30}, ip.ByteValue)
        ip.IPasString = "not an address"
        Assert.Equal("127.1.2.30", ip.IPasString)
    End Sub

    <Fact>
    Public Sub ComboControl3_ShowsTheDefaultAboveARaisedLowLimit()
        Dim cc As New DK_ComboControl3 With {.LowLimit = 10, .HighLimit = 100, .DefaultValue = 50, .DivideRatio = 1}
        cc.UpdateAll()
        Assert.Equal(50, cc.ReadValue)
        Assert.Equal(50D, CType(cc.Controls.Find("nmUpDw_Prm", True)(0), NumericUpDown).Value)
    End Sub

    <Fact>
    Public Sub ComboControl_HalfRatiosReadBackWhatWasWrittenOnAnOddRange()
        Dim cc As New DK_ComboControl With {.LowLimit = 0, .HighLimit = 101, .DefaultValue = 0, .DivideRatio = 50}
        cc.UpdateAll()
        cc.ReadValue = 51
        Assert.Equal(51, cc.ReadValue)
        Dim cc3 As New DK_ComboControl3 With {.LowLimit = 0, .HighLimit = 101, .DefaultValue = 0, .DivideRatio = 50}
        cc3.UpdateAll()
        cc3.ReadValue = 51
        Assert.Equal(51, cc3.ReadValue)
    End Sub

    ' Sampling 1, latching, function 3: the word read from the device comes back whole.
    <Fact>
    Public Sub InputController410_KeepsTheSamplingBitsOfTheConfigWord()
        Dim ic As New DK_InputController410
        ic.ReadParamterConfigValue = &H483US
        Assert.Equal(&H483US, ic.ReadParamterConfigValue)
    End Sub

    <Fact>
    Public Sub ComboControl2_TheTopOfTheBoxMovesTheSliderToItsEnd()
        Dim cc As New DK_ComboControl2
        CType(cc.Controls.Find("nmUpDw_Prm", True)(0), NumericUpDown).Value = 100
        Assert.Equal(200, cc.ReadValue)
    End Sub

    <Fact>
    Public Sub InputControllerD650_KeepsTheSamplingBitsOfTheConfigWord()
        Dim ic As New DK_InputControllerD650
        ic.ReadParamterConfigValue = &H483US
        Assert.Equal(&H483US, ic.ReadParamterConfigValue)
    End Sub

    <Fact>
    Public Sub InputControllerD650_EachAlarmTypeReadsAsItsOwnText()
        Dim ic As New DK_InputControllerD650
        Dim alarm As ComboBox = CType(ic.Controls.Find("Cmb_Alarm", True)(0), ComboBox)
        Dim texts As New List(Of String)
        For code = 0 To 3
            ic.ReadParamterConfigValue = CUShort(code << 8)
            texts.Add(alarm.Text)
        Next
        Assert.Equal(4, texts.Distinct().Count())
    End Sub

End Class

' Editing a logic gate: a double click on DK_AND opens its dialog, and what is confirmed there becomes
' the gate's inputs and output.
Public Class LogicGateTests

    <Fact>
    Public Sub AndGate_DoubleClickEditsInputsThroughItsDialog()
        Dim gate As New DK_AND With {.InputNo = 2, .InputIdxName = New Dictionary(Of Integer, String) From {{0, "A"}, {1, "B"}},
                                     .InputIdxRev = New Dictionary(Of Integer, Boolean) From {{0, False}, {1, False}}}
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    Dim dialog = Application.OpenForms.OfType(Of Frm_AND)().FirstOrDefault()
                                    If dialog Is Nothing Then Return
                                    answer.Stop()
                                    CType(dialog.Controls.Find("nmUpDw_InputNo", True)(0), NumericUpDown).Value = 3
                                    dialog.Controls.Find("txt_Input3", True)(0).Text = "C"
                                    CType(dialog.Controls.Find("chk_Not3", True)(0), CheckBox).Checked = True
                                    dialog.Controls.Find("txt_Output", True)(0).Text = "Q"
                                    CType(dialog.Controls.Find("btn_OK", True)(0), Button).PerformClick()
                                End Sub
        answer.Start()
        Dim doubleClick = GetType(DK_AND).GetMethod("Button1_MouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        doubleClick.Invoke(gate, New Object() {Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})

        Assert.Equal(3, gate.InputNo)
        Assert.Equal("C", gate.InputIdxName(2))
        Assert.True(gate.InputIdxRev(2))
        Assert.Equal("Q", gate.OutputName)
    End Sub

End Class
