' Keeps paired input controls on the form in step and reconfigures each of the three sender panels
' when its type changes. Every handler acts only while AllEvntEnb is True, so controls set while
' that flag is cleared are not mirrored. Sender threshold trackbars push their value, divided by
' ten, into the matching numeric boxes. A sender-type choice enables or disables its panel,
' refills the input-type list from one of three string lists and stores a category in
' objSenderChart_Glb.SndTypIx; the input-type choice then drives the sender-table lookup and the
' limit reset. Configuration values are mirrored between numeric boxes and trackbars, some scaled
' by five, some also copied into a second numeric box, and the RPM ones refresh the limit labels.
Option Explicit On
Imports System.IO.Ports
Imports System.Xml.XPath

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region " --- Menu --- "

#Region " --- Tab Menu --- "

#Region " --- Sensor --- "

#Region " --- Sensor Panel --- "

#Region " --- Sensor --- "

#Region " --- Sender --- "

    ''' <summary>
    ''' One Scroll handler serves the four threshold trackbars of sender 1 and tells them apart by
    ''' control Name, so a trackbar renamed in the designer no longer updates its box. The trackbar
    ''' holds tenths as an integer: position 125 becomes 12.5 in the numeric box.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles TrckBr_HighAlrm_Snd1.Scroll, _
      TrckBr_LowAlrm_Snd1.Scroll, _
      TrckBr_HighWarn_Snd1.Scroll, _
      TrckBr_LowWarn_Snd1.Scroll
    
        If AllEvntEnb Then
            ' CType throws InvalidCastException if a control that is not a TrackBar is added to
            ' the Handles list.
            Dim TrckBr As TrackBar = CType(sender, TrackBar)
            Dim dblVal As Double = TrckBr.Value
            Dim strName As String = TrckBr.Name

            If strName = "TrckBr_LowAlrm_Snd1" Then
                ' NumericUpDown.Value is a Decimal, so the Double quotient is converted. The
                ' result must lie between the box's Minimum and Maximum, or the setter throws
                ' ArgumentOutOfRangeException, so each trackbar range divided by ten must fit its
                ' box.
                NumUpDwn_LowAlrm_Snd1.Value = dblVal / 10
            ElseIf strName = "TrckBr_LowWarn_Snd1" Then
                NumUpDwn_LowWarn_Snd1.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighWarn_Snd1" Then
                NumUpDwn_HighWarn_Snd1.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighAlrm_Snd1" Then
                NumUpDwn_HighAlrm_Snd1.Value = dblVal / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same tenths mapping to the four sender 2 trackbars, matched by name.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles TrckBr_HighAlrm_Snd2.Scroll, _
      TrckBr_LowAlrm_Snd2.Scroll, _
      TrckBr_HighWarn_Snd2.Scroll, _
      TrckBr_LowWarn_Snd2.Scroll
        
        If AllEvntEnb Then
            Dim TrckBr As TrackBar = CType(sender, TrackBar)
            Dim dblVal As Double = TrckBr.Value
            Dim strName As String = TrckBr.Name

            If strName = "TrckBr_LowAlrm_Snd2" Then
                NumUpDwn_LowAlrm_Snd2.Value = dblVal / 10
            ElseIf strName = "TrckBr_LowWarn_Snd2" Then
                NumUpDwn_LowWarn_Snd2.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighWarn_Snd2" Then
                NumUpDwn_HighWarn_Snd2.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighAlrm_Snd2" Then
                NumUpDwn_HighAlrm_Snd2.Value = dblVal / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same tenths mapping to the four sender 3 trackbars, matched by name.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles TrckBr_HighAlrm_Snd3.Scroll, _
       TrckBr_LowAlrm_Snd3.Scroll, _
       TrckBr_HighWarn_Snd3.Scroll, _
       TrckBr_LowWarn_Snd3.Scroll
        
        If AllEvntEnb Then
            Dim TrckBr As TrackBar = CType(sender, TrackBar)
            Dim dblVal As Double = TrckBr.Value
            Dim strName As String = TrckBr.Name

            If strName = "TrckBr_LowAlrm_Snd3" Then
                NumUpDwn_LowAlrm_Snd3.Value = dblVal / 10
            ElseIf strName = "TrckBr_LowWarn_Snd3" Then
                NumUpDwn_LowWarn_Snd3.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighWarn_Snd3" Then
                NumUpDwn_HighWarn_Snd3.Value = dblVal / 10
            ElseIf strName = "TrckBr_HighAlrm_Snd3" Then
                NumUpDwn_HighAlrm_Snd3.Value = dblVal / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies a sender-type choice to panel 1, whose slot in SndTypIx is 0. Index 0 switches the
    ''' panel off. Any other index switches it on and picks a category: 1, 2 and 13 give pressure
    ''' (0); 3, 4, 7 to 12 and 14 give temperature (1); 5, 6 and 15 give percent (2). For example,
    ''' index 8 lies in 7 to 12, so the temperature list is loaded and SndTypIx(0) becomes 1.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSenderNum As Integer = 0 'Sender 1
            Dim intTmpVal As Integer = CmbBx_SndTyp_Snd1.SelectedIndex

            ' Index 0 disables every dependent control and empties the input-type list, but leaves
            ' SndTypIx and the value labels as they were.
            If intTmpVal = 0 Then
                GrpBx_Alrm_Snd1.Enabled = False : GrpBx_Str_Snd1.Enabled = False : GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False : Btn_GrphEdit_Snd1.Enabled = False : CmbBx_InpTyp_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                GrpBx_Alrm_Snd1.Enabled = True : GrpBx_Str_Snd1.Enabled = True : GrpBx_AlrmLvl_Snd1.Enabled = True
                ' Only indexes from 13 up enable the name box; indexes 1 to 12 keep it disabled.
                If intTmpVal >= 13 Then MskdTxtBx_SndName_Snd1.Enabled = True Else MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = True : CmbBx_InpTyp_Snd1.Enabled = True
                ' Index 0 was handled above, so this branch covers 1, 2 and 13. An index above 15
                ' matches none of the three branches: the panel is still enabled, but the
                ' input-type list keeps its old entries and SndTypIx keeps its old category.
                If intTmpVal < 3 Or intTmpVal = 13 Then
                    'Increase Pressure
                    CmbBx_InpTyp_Snd1.Items.Clear() : CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' The list is refilled and entry 0 selected before the category is stored.
                    ' When that selection changes the index, the input-type handler below runs at
                    ' once, before this line writes the new category.
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 0 'interger Sender Catagory  =0 'pressure
                ElseIf (intTmpVal < 5 And intTmpVal > 2) Or (intTmpVal > 6 And intTmpVal < 13) Or intTmpVal = 14 Then
                    'Tempreture
                    CmbBx_InpTyp_Snd1.Items.Clear() : CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 1 'interger Sender Catagory =1 'Tempreture
                ElseIf (intTmpVal < 7 And intTmpVal > 4) Or intTmpVal = 15 Then
                    'Increase Percent
                    CmbBx_InpTyp_Snd1.Items.Clear() : CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 2 'interger Sender Catagory  =2 'percentage
                End If
                ' The value labels are refreshed for every non-zero index, including one that
                ' matched no category.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same for sender 2 with slot 1 of SndTypIx, using the same index ranges, categories
    ''' and order of steps as the sender 1 handler.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSenderNum As Integer = 1 'Sender 2
            Dim intTmpVal As Integer = CmbBx_SndTyp_Snd2.SelectedIndex

            If intTmpVal = 0 Then
                GrpBx_Alrm_Snd2.Enabled = False : GrpBx_Str_Snd2.Enabled = False : GrpBx_AlrmLvl_Snd2.Enabled = False
                MskdTxtBx_SndName_Snd2.Enabled = False : Btn_GrphEdit_Snd2.Enabled = False : CmbBx_InpTyp_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Items.Clear()
            Else
                GrpBx_Alrm_Snd2.Enabled = True : GrpBx_Str_Snd2.Enabled = True : GrpBx_AlrmLvl_Snd2.Enabled = True
                If intTmpVal >= 13 Then MskdTxtBx_SndName_Snd2.Enabled = True Else MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = True : CmbBx_InpTyp_Snd2.Enabled = True
                If intTmpVal < 3 Or intTmpVal = 13 Then
                    'Increase Pressure
                    CmbBx_InpTyp_Snd2.Items.Clear() : CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    ' Slot 1 holds sender 2's category; as with sender 1, it is written after
                    ' entry 0 has been selected in the input-type list.
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 0 'interger Sender Catagory  =0 'pressure
                ElseIf (intTmpVal < 5 And intTmpVal > 2) Or (intTmpVal > 6 And intTmpVal < 13) Or intTmpVal = 14 Then
                    'Tempreture
                    CmbBx_InpTyp_Snd2.Items.Clear() : CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 1 'interger Sender Catagory =1 'Tempreture
                ElseIf (intTmpVal < 7 And intTmpVal > 4) Or intTmpVal = 15 Then
                    'Increase Percent
                    CmbBx_InpTyp_Snd2.Items.Clear() : CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 2 'interger Sender Catagory  =2 'percentage
                End If
                ' Runs for every non-zero index, even when no category branch matched.
                Rfrsh_Snd2_ValLbl()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Does the same for sender 3 with slot 2 of SndTypIx, using the same index ranges and
    ''' categories.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSenderNum As Integer = 2 'Sender 3
            Dim intTmpVal As Integer = CmbBx_SndTyp_Snd3.SelectedIndex

            If intTmpVal = 0 Then
                GrpBx_Alrm_Snd3.Enabled = False : GrpBx_Str_Snd3.Enabled = False : GrpBx_AlrmLvl_Snd3.Enabled = False
                MskdTxtBx_SndName_Snd3.Enabled = False : Btn_GrphEdit_Snd3.Enabled = False : CmbBx_InpTyp_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Items.Clear()
            Else
                GrpBx_Alrm_Snd3.Enabled = True : GrpBx_Str_Snd3.Enabled = True : GrpBx_AlrmLvl_Snd3.Enabled = True
                If intTmpVal >= 13 Then MskdTxtBx_SndName_Snd3.Enabled = True Else MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = True : CmbBx_InpTyp_Snd3.Enabled = True
                If intTmpVal < 3 Or intTmpVal = 13 Then
                    'Increase Pressure
                    CmbBx_InpTyp_Snd3.Items.Clear() : CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    ' Slot 2 holds sender 3's category and is written after the input-type list
                    ' has been refilled and selected.
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 0 'interger Sender Catagory  =0 'pressure
                ElseIf (intTmpVal < 5 And intTmpVal > 2) Or (intTmpVal > 6 And intTmpVal < 13) Or intTmpVal = 14 Then
                    'Tempreture
                    CmbBx_InpTyp_Snd3.Items.Clear() : CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 1 'interger Sender Catagory =1 'Tempreture
                ElseIf (intTmpVal < 7 And intTmpVal > 4) Or intTmpVal = 15 Then
                    'Increase Percent
                    CmbBx_InpTyp_Snd3.Items.Clear() : CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSenderNum) = 2 'interger Sender Catagory  =2 'percentage
                End If
                ' Refreshes sender 3's value labels for any non-zero type index.
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when sender 1's input type changes, whether the user picks it or the type handler
    ''' selects entry 0. An item must be selected, because ToString on a Nothing SelectedItem throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSndNum As Integer = 0
            ' The "---" entry skips the sender-table lookup, but the maximum-value reset below
            ' still runs for sender 0.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, intSndNum)
            End If
            SetMaxValSndCntrl(intSndNum)
        End If
    End Sub

    ''' <summary>
    ''' Does the same for sender 2: "---" skips the lookup, and the limits for slot 1 are reset
    ''' either way.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSndNum As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, intSndNum)
            End If
            SetMaxValSndCntrl(intSndNum)
        End If
    End Sub

    ''' <summary>
    ''' Does the same for sender 3: "---" skips the lookup, and the limits for slot 2 are reset
    ''' either way.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim intSndNum As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, intSndNum)
            End If
            SetMaxValSndCntrl(intSndNum)
        End If
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region " --- Config Tab --- "

#Region " --- General Config --- "

    ''' <summary>
    ''' From here on, each setting has a numeric box and a trackbar that mirror each other. Setting
    ''' TrackBar.Value from code does not raise Scroll, so the pair cannot loop. TrackBar.Value
    ''' throws ArgumentOutOfRangeException for a number outside its range, so both controls need
    ''' matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
    End Sub

    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        ' Setting the box raises its ValueChanged, which writes the same number back to the
        ' trackbar; that write changes nothing and ends the chain.
        If AllEvntEnb Then NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
    End Sub

    ''' <summary>
    ''' Uses the same one-to-one mirror as the contrast pair, so the ranges of the box and the
    ''' trackbar must agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror; a box value outside the trackbar's range throws when it is copied.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror; the box range must fit the trackbar range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
    End Sub

    ''' <summary>
    ''' This trackbar handler is wired to ValueChanged rather than Scroll, so setting the trackbar
    ''' from the box comes straight back here. The loop stops because neither control raises
    ''' ValueChanged when it is given the value it already holds.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
    End Sub

    ''' <summary>
    ''' Also wired to ValueChanged, so the box and trackbar echo once through each other, and the
    ''' echo stops when a value is unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
    End Sub

    ''' <summary>
    ''' On leaving the box, the value is passed through ClmpValue with 5 and 0 and written back. A
    ''' changed result raises ValueChanged and so moves the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' The trackbar counts steps of five: 25 in the box gives position 5. A box value that is
        ' not a multiple of five is rounded when the Decimal quotient is converted to the Integer
        ' Value. For example, 27 gives 5.4 and so position 5; if that moves the trackbar, its
        ' ValueChanged handler writes 25 back to the box.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' Position times five gives the box value, so position 3 shows 15. The box's own handler
        ' then sets the same position again, which raises nothing.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
    End Sub

    ''' <summary>
    ''' Applies the same ClmpValue pass as the on-time box, run when focus leaves the off-time box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' Uses the same divide-by-five mapping as the on-time pair: 40 in the box gives position
        ' 8, and an odd value such as 42 rounds to position 8.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        ' Position times five is written back, so the box ends on a multiple of five whenever the
        ' trackbar moves.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
    End Sub

    ''' <summary>
    ''' EngRpmLimLblSet is called after the copy, so both controls already agree when the labels are
    ''' rebuilt.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The copy into the box raises its ValueChanged handler, which also calls EngRpmLimLblSet, so
    ''' the labels are refreshed twice for each scroll step that changes the value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the first RPM pair: it mirrors the value, then rebuilds the limit
    ''' labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Like the first RPM trackbar, this refreshes the labels once here and once through the box's
    ''' handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the first RPM pair for the third setting: it mirrors the value, then
    ''' rebuilds the labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the labels twice per changing scroll step, as the other RPM trackbars do.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror; the box range must fit inside the trackbar range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror between the box and the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
    End Sub

#End Region

#Region " --- Bar Graph Frm --- "

    ''' <summary>
    ''' Besides the trackbar, the value is copied into NumUpDwn_Cnfg_VFlTmr_Bat, so that box follows
    ''' this setting. Its range must accept the same numbers, or its Value setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scrolling writes both boxes directly. The first box's ValueChanged handler then repeats the
    ''' same copies, which change nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies the value into the trackbar and into NumUpDwn_Cnfg_FlTmr_Rpm, which must accept the
    ''' same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes both boxes; the repeat through the first box's handler sets values that are already
    ''' in place.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

#End Region

#Region " --- Pre-Heat --- "

    ''' <summary>
    ''' Uses a one-to-one mirror between the box and the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror; the ranges must agree for the copy to succeed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
    End Sub

#End Region

#Region " --- Crank --- "

    ''' <summary>
    ''' Copies the value into the trackbar and into NumUpDwn_Cnfg_Tmr_Crnk, so that box follows this
    ''' setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes both boxes; the first box's own handler then repeats the copies with no further
    ''' change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies the value into the trackbar and into NumUpDwn_Cnfg_RestTmr_Crnk, which must accept
    ''' the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scrolling updates both boxes; the echo through the first box leaves the values unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

#End Region

#Region " --- Engine Heat --- "

    ''' <summary>
    ''' Uses a one-to-one mirror between the box and the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
    End Sub

#End Region

#Region " --- Cool Down --- "

    ''' <summary>
    ''' Uses a one-to-one mirror; the box range must fit the trackbar range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
    End Sub

#End Region

#Region " --- Stop Solenoid --- "

    ''' <summary>
    ''' Uses a one-to-one mirror between the box and the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
    End Sub

#End Region

#Region " --- Check --- "

    ''' <summary>
    ''' Uses a one-to-one mirror; out-of-range copies throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
    End Sub

#End Region

#Region " --- Idle --- "

    ''' <summary>
    ''' Uses a one-to-one mirror between the box and the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
    End Sub

    ''' <summary>
    ''' Uses a one-to-one mirror; the ranges must agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
    End Sub

#End Region

#Region " --- GenSet Slnd --- "

    ''' <summary>
    ''' Copies the box value onto the trackbar, so the box range must fit the trackbar's.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
