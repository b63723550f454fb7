' Builds a D500 parameter editor in two steps. InitParameters fills D500_DIO_Parameters with two
' rows, each holding a name label, trackbar, numeric box and unit label, and sizes them.
' PlaceParameterObjects then walks those rows and creates real Windows Forms controls in each
' row's own container. Controls are laid out left to right with 20-pixel gaps, and rows are
' stacked downward. InitParameters must run first; with an empty list nothing is placed.
Namespace D9001D.GUI_Object_Editor
Public Class Init_Device_based_Parameters
    Public D500_DIO_Parameters As New Specific_Parameters_For_Devices

    ''' <summary>
    ''' Each row is sized by its list index, so a dimensions call must follow its Add. The list is
    ''' never cleared, so a second call appends duplicate rows while indexes 0 and 1 still size the
    ''' first pair.
    ''' </summary>
    Sub InitParameters(ByRef Container As Control)
        With D500_DIO_Parameters
            .DeviceName = "D500"
            ' Range 0 to 100 with BX1 shows whole numbers, and DefValue stays 0. The next call
            ' makes the name label 200 wide, the trackbar 200 and the unit label 50, all 50 high.
            .ParameterObjectList.Add(D500_DIO_Parameters.MultipleObject_LabelTrackBarNumericUpDownLabel_Control _
            (Container, "DigitalIn1", "Digital Input 1", "dn", 0, 100, enParameterRangeType.BX1))
            'Bunla boyutlari ve dagilimlari ayarla.
            D500_DIO_Parameters.MultipleObject_LabelTrackBarNumericUpDownLabel_Control_Dimensions(0, 200, 200, 50, 50)
            .ParameterObjectList.Add(D500_DIO_Parameters.MultipleObject_LabelTrackBarNumericUpDownLabel_Control _
            (Container, "DigitalIn2", "Digital Input 2", "dn", 0, 100, enParameterRangeType.BX1))
            'Bunla boyutlari ve dagilimlari ayarla.
            D500_DIO_Parameters.MultipleObject_LabelTrackBarNumericUpDownLabel_Control_Dimensions(1, 200, 200, 50, 50)
        End With

    End Sub

    ''' <summary>
    ''' Offsets are relative to (LeftOrigin, TopOrigin). With origin (10,10), row 0 puts the label
    ''' at x=10, the trackbar at 230 (10+200+20) and the numeric box at 450, and row 1 starts at top
    ''' 80 (10+20+50).
    ''' </summary>
    Sub PlaceParameterObjects(ByVal LeftOrigin As Integer, ByVal TopOrigin As Integer)
        'Bu, Baslangic kismini belirler.

        'Yukaridan asagi degisiyor. 20 pixel
        Dim CurrentTopDistance As Integer = 0
        Dim CurrentLeftDistance As Integer = 0


        For Each LoopGroup As GUI_Multiple_Object In D500_DIO_Parameters.ParameterObjectList
            'Soldan saga gidiyordur. 20 pixel
            CurrentLeftDistance = 0

            For Each LoopObj As GUI_Single_Object In LoopGroup.ObjectGroup
                'Bu Object Tipine bakar.
                Select Case LoopObj.ObjectType.GetType
                    Case GetType(Windows.Forms.Label)
                        'This is only Letter
                        Dim LabelObject As New Label
                        LabelObject.Name = LoopObj.Name
                        LabelObject.Text = LoopObj.Text
                        LabelObject.Left = CurrentLeftDistance + LeftOrigin
                        LabelObject.Top = CurrentTopDistance + TopOrigin
                        LabelObject.Height = LoopObj.Height
                        LabelObject.Width = LoopObj.Width
                        ' Keeps the stored Width, so the next column offset, which adds this
                        ' width, lines up.
                        LabelObject.AutoSize = False
                        LoopGroup.MainContainer.Controls.Add(LabelObject)
                        CurrentLeftDistance += 20 + LabelObject.Width

                    ' This entry is never sized, so the control's own default width drives the
                    ' next offset.
                    Case GetType(Windows.Forms.NumericUpDown)
                        Dim NumObject As New NumericUpDown
                        NumObject.Name = LoopObj.Name
                        With LoopGroup.ParameterRange
                            Select Case .ValueType
                                Case enParameterRangeType.BX1
                                    NumObject.DecimalPlaces = 0
                                    ' Minimum and Maximum are set before Value because
                                    ' NumericUpDown rejects a Value outside its current range.
                                    NumObject.Minimum = .MinValue
                                    NumObject.Maximum = .MaxValue
                                    NumObject.Value = .DefValue
                                ' Raw integers are scaled for display, e.g. 1234 with BX01 shows as
                                ' 123.4. An unknown ValueType leaves the control's default range.
                                Case enParameterRangeType.BX01
                                    NumObject.DecimalPlaces = 1
                                    NumObject.Minimum = .MinValue / 10D
                                    NumObject.Maximum = .MaxValue / 10D
                                    NumObject.Value = .DefValue / 10D
                                ' For example, 1234 shows as 1.234 here, and as 0.1234 with
                                ' BX00001.
                                Case enParameterRangeType.BX0001
                                    NumObject.DecimalPlaces = 3
                                    NumObject.Minimum = .MinValue / 1000D
                                    NumObject.Maximum = .MaxValue / 1000D
                                    NumObject.Value = .DefValue / 1000D
                                Case enParameterRangeType.BX00001
                                    NumObject.DecimalPlaces = 4
                                    NumObject.Minimum = .MinValue / 10000D
                                    NumObject.Maximum = .MaxValue / 10000D
                                    NumObject.Value = .DefValue / 10000D
                            End Select
                        End With

                        NumObject.Left = CurrentLeftDistance + LeftOrigin
                        NumObject.Top = CurrentTopDistance + TopOrigin
                        LoopGroup.MainContainer.Controls.Add(NumObject)
                        CurrentLeftDistance += 20 + NumObject.Width

                    ' The trackbar keeps raw unscaled integers whatever the ValueType, with Value
                    ' set after its limits.
                    Case GetType(Windows.Forms.TrackBar)
                        Dim TrackObject As New TrackBar
                        TrackObject.Name = LoopObj.Name
                        TrackObject.Minimum = LoopGroup.ParameterRange.MinValue
                        TrackObject.Maximum = LoopGroup.ParameterRange.MaxValue
                        TrackObject.Value = LoopGroup.ParameterRange.DefValue
                        TrackObject.Left = CurrentLeftDistance + LeftOrigin
                        TrackObject.Top = CurrentTopDistance + TopOrigin
                        TrackObject.Width = LoopObj.Width
                        TrackObject.Height = LoopObj.Height
                        LoopGroup.MainContainer.Controls.Add(TrackObject)
                        CurrentLeftDistance += 20 + TrackObject.Width
                End Select

            Next

            ' The next row moves down by the name label's height plus 20, and an empty ObjectGroup
            ' would throw on index 0.
            CurrentLeftDistance = 0
            'Bir sonraki Top Degerine gec.
            'Bir onceki topdan, yaklassa 20 pixel asagi in.
            CurrentTopDistance += 20 + LoopGroup.ObjectGroup(0).Height
        Next
    End Sub


    Sub AddParametersToGUI(ByRef Container As Control)
        For Each MultipleObject As GUI_Multiple_Object In D500_DIO_Parameters.ParameterObjectList

        Next
    End Sub
End Class
End Namespace
