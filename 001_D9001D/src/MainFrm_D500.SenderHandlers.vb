' Keeps four senders' alarm and warning thresholds in order and sets up each sender's controls
' when its type changes. Each sender has four thresholds (low alarm, low warning, high warning,
' high alarm). Each threshold has a NumericUpDown, a TrackBar holding ten times its value and a
' value label. Moving a TrackBar writes the NumericUpDown, whose ValueChanged handler updates the
' label and TrackBar and pushes neighbouring thresholds apart. Choosing a sender type enables or
' disables the sender's controls, refills its input-type list, records the type in
' objSenderChart_Glb.SndTypIx and refreshes its labels. Every handler does nothing while
' AllEvntEnb is False.
Option Explicit On
Option Strict On

Namespace D9001D
Partial Public Class MainFrm_D500
  Inherits System.Windows.Forms.Form


#Region "Sender Control"

#Region "Scrollbar Control - Sender"

  ''' <summary>
  ''' Handles all four threshold spinners of sender 2, so the Select on the control name picks the
  ''' threshold that changed. It then keeps LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm, with
  ''' at least 0.1 between neighbours. Each push sets another spinner's Value, which raises this
  ''' handler again for that spinner, so the fix cascades. Example with LowAlrm 2, LowWarn 4,
  ''' HighWarn 6, HighAlrm 7 and HighAlrm set to 3.0: HighWarn becomes 2.9. Its nested run moves
  ''' LowWarn to 2.8. Back here, 3.0 ≤ 2.8 is false, so the -0.2 step is skipped and the final order
  ''' is 2, 2.8, 2.9, 3.0.
  ''' </summary>
  Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, _
    NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged

    ' With AllEvntEnb False nothing here runs, so other code can load spinner values without
    ' labels, TrackBars or neighbouring thresholds being changed.
    If AllEvntEnb = True Then
      Dim localNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
      ' Decimal is converted to Double so the value can go to CnvrtUnitToUnitStr and be scaled for
      ' the TrackBar. Pushed neighbours are converted back with CDec, because NumericUpDown.Value
      ' is Decimal.
      Dim localdchanged As Double = Convert.ToDouble(localNumUpDwn.Value)
      Dim localsender As String = localNumUpDwn.Name

      Select Case localsender
        Case "NumUpDwn_LowAlrm_Snd2"
          ' Index 1 of SndTypIx holds sender 2's type, as set by
          ' CmbBx_Snd2_SndTyp_SelectedIndexChanged. The label text therefore follows the sender's
          ' current type.
          Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(1))
          ' The TrackBar works in tenths as integers: 5.1 becomes 51. Setting TrackBar.Value does
          ' not raise Scroll, so this does not loop back through TrckBr_Snd2_Scroll. A value
          ' outside the TrackBar's Minimum..Maximum throws ArgumentOutOfRangeException.
          TrckBr_LowAlrm_Snd2.Value = CInt(localdchanged * 10)

          ' When the low alarm rises to or past a higher threshold, that threshold is placed 0.1,
          ' 0.2 or 0.3 above it according to its distance in the order. For example, LowAlrm 5.0
          ' with LowWarn 4.8 sets LowWarn to 5.1. Each assignment fires that spinner's own run of
          ' this handler before the next comparison here.
          If localdchanged >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
            NumUpDwn_LowWarn_Snd2.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
            NumUpDwn_HighWarn_Snd2.Value = CDec(localdchanged + 0.2)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
            NumUpDwn_HighAlrm_Snd2.Value = CDec(localdchanged + 0.3)
          End If

        ' The low warning has one threshold below it and two above. Higher ones are pushed up by
        ' 0.1 and 0.2, and the low alarm is pushed down by 0.1.
        Case "NumUpDwn_LowWarn_Snd2"
          Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(1))
          TrckBr_LowWarn_Snd2.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
            NumUpDwn_HighWarn_Snd2.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
            NumUpDwn_HighAlrm_Snd2.Value = CDec(localdchanged + 0.2)
          End If
          ' Equality also triggers the push, so two thresholds never end up equal. With LowAlrm
          ' 3.0 and LowWarn set to 3.0, LowAlrm becomes 2.9.
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
            NumUpDwn_LowAlrm_Snd2.Value = CDec(localdchanged - 0.1)
          End If

        ' Mirror of the low-warning case: the high alarm moves up by 0.1, and the lower thresholds
        ' move down by 0.1 and 0.2.
        Case "NumUpDwn_HighWarn_Snd2"
          Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(1))
          TrckBr_HighWarn_Snd2.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
            NumUpDwn_HighAlrm_Snd2.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
            NumUpDwn_LowWarn_Snd2.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
            NumUpDwn_LowAlrm_Snd2.Value = CDec(localdchanged - 0.2)
          End If

        ' The highest threshold can only collide from above, so every other threshold is pushed
        ' down by 0.1, 0.2 or 0.3.
        Case "NumUpDwn_HighAlrm_Snd2"
          Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(1))
          TrckBr_HighAlrm_Snd2.Value = CInt(localdchanged * 10)
          If localdchanged <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
            NumUpDwn_HighWarn_Snd2.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
            NumUpDwn_LowWarn_Snd2.Value = CDec(localdchanged - 0.2)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
            NumUpDwn_LowAlrm_Snd2.Value = CDec(localdchanged - 0.3)
          End If

      End Select
    End If
  End Sub

  ''' <summary>
  ''' Same ordering and cascading logic as the sender 2 handler, applied to sender 3's spinners. It
  ''' reads the type from SndTypIx index 2.
  ''' </summary>
  Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, _
    NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged

    If AllEvntEnb = True Then
      Dim localNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
      Dim localdchanged As Double = Convert.ToDouble(localNumUpDwn.Value)
      Dim localsender As String = localNumUpDwn.Name

      Select Case localsender
        Case "NumUpDwn_LowAlrm_Snd3"
          Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(2))
          TrckBr_LowAlrm_Snd3.Value = CInt(localdchanged * 10)

          If localdchanged >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
            NumUpDwn_LowWarn_Snd3.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
            NumUpDwn_HighWarn_Snd3.Value = CDec(localdchanged + 0.2)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
            NumUpDwn_HighAlrm_Snd3.Value = CDec(localdchanged + 0.3)
          End If

        Case "NumUpDwn_LowWarn_Snd3"
          Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(2))
          TrckBr_LowWarn_Snd3.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
            NumUpDwn_HighWarn_Snd3.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
            NumUpDwn_HighAlrm_Snd3.Value = CDec(localdchanged + 0.2)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
            NumUpDwn_LowAlrm_Snd3.Value = CDec(localdchanged - 0.1)
          End If

        Case "NumUpDwn_HighWarn_Snd3"
          Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(2))
          TrckBr_HighWarn_Snd3.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
            NumUpDwn_HighAlrm_Snd3.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
            NumUpDwn_LowWarn_Snd3.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
            NumUpDwn_LowAlrm_Snd3.Value = CDec(localdchanged - 0.2)
          End If

        Case "NumUpDwn_HighAlrm_Snd3"
          Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(2))
          TrckBr_HighAlrm_Snd3.Value = CInt(localdchanged * 10)
          If localdchanged <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
            NumUpDwn_HighWarn_Snd3.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
            NumUpDwn_LowWarn_Snd3.Value = CDec(localdchanged - 0.2)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
            NumUpDwn_LowAlrm_Snd3.Value = CDec(localdchanged - 0.3)
          End If

      End Select
    End If
  End Sub

  ''' <summary>
  ''' Same ordering and cascading logic as the sender 2 handler, applied to sender 4's spinners. It
  ''' reads the type from SndTypIx index 3.
  ''' </summary>
  Private Sub NumUpDwn_Snd4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd4.ValueChanged, NumUpDwn_HighWarn_Snd4.ValueChanged, _
    NumUpDwn_LowWarn_Snd4.ValueChanged, NumUpDwn_LowAlrm_Snd4.ValueChanged

    If AllEvntEnb = True Then
      Dim localNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
      Dim localdchanged As Double = Convert.ToDouble(localNumUpDwn.Value)
      Dim localsender As String = localNumUpDwn.Name

      Select Case localsender
        Case "NumUpDwn_LowAlrm_Snd4"
          Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(3))
          TrckBr_LowAlrm_Snd4.Value = CInt(localdchanged * 10)

          If localdchanged >= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
            NumUpDwn_LowWarn_Snd4.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
            NumUpDwn_HighWarn_Snd4.Value = CDec(localdchanged + 0.2)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
            NumUpDwn_HighAlrm_Snd4.Value = CDec(localdchanged + 0.3)
          End If

        Case "NumUpDwn_LowWarn_Snd4"
          Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(3))
          TrckBr_LowWarn_Snd4.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
            NumUpDwn_HighWarn_Snd4.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
            NumUpDwn_HighAlrm_Snd4.Value = CDec(localdchanged + 0.2)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
            NumUpDwn_LowAlrm_Snd4.Value = CDec(localdchanged - 0.1)
          End If

        Case "NumUpDwn_HighWarn_Snd4"
          Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(3))
          TrckBr_HighWarn_Snd4.Value = CInt(localdchanged * 10)
          If localdchanged >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
            NumUpDwn_HighAlrm_Snd4.Value = CDec(localdchanged + 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
            NumUpDwn_LowWarn_Snd4.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
            NumUpDwn_LowAlrm_Snd4.Value = CDec(localdchanged - 0.2)
          End If

        Case "NumUpDwn_HighAlrm_Snd4"
          Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(localdchanged, objSenderChart_Glb.SndTypIx(3))
          TrckBr_HighAlrm_Snd4.Value = CInt(localdchanged * 10)
          If localdchanged <= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
            NumUpDwn_HighWarn_Snd4.Value = CDec(localdchanged - 0.1)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
            NumUpDwn_LowWarn_Snd4.Value = CDec(localdchanged - 0.2)
          End If
          If localdchanged <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
            NumUpDwn_LowAlrm_Snd4.Value = CDec(localdchanged - 0.3)
          End If

      End Select
    End If
  End Sub

  ''' <summary>
  ''' Copies a dragged sender 1 TrackBar into its spinner by dividing by ten. The spinner's
  ''' ValueChanged handler then does any label update and threshold ordering.
  ''' </summary>
  Private Sub TrckBr_Snd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, _
                      TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll

    If AllEvntEnb = True Then
      Dim local As TrackBar = CType(sender, TrackBar)
      ' TrackBar.Value is an Integer; widening it to Double before the division keeps the tenths.
      ' For example, 73 / 10 gives 7.3, where integer division would give 7.
      Dim localtbdchanged As Double = local.Value
      Dim localsender As String = local.Name

      Select Case localsender
        Case "TrckBr_LowAlrm_Snd1"
          ' Scroll is raised only by user movement of the slider, so the spinner's handler setting
          ' the TrackBar back (73 for 7.3) does not re-enter here. A value outside the spinner's
          ' Minimum..Maximum throws ArgumentOutOfRangeException.
          NumUpDwn_LowAlrm_Snd1.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_LowWarn_Snd1"
          NumUpDwn_LowWarn_Snd1.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighWarn_Snd1"
          NumUpDwn_HighWarn_Snd1.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighAlrm_Snd1"
          NumUpDwn_HighAlrm_Snd1.Value = CDec(localtbdchanged / 10)

      End Select
    End If
  End Sub
  ''' <summary>
  ''' Sender 2 version of the TrackBar-to-spinner copy. The change then flows into
  ''' NumUpDwn_Snd2_ValueChanged.
  ''' </summary>
  Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, _
                                          TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll

    If AllEvntEnb = True Then
      Dim local As TrackBar = CType(sender, TrackBar)
      Dim localtbdchanged As Double = local.Value
      Dim localsender As String = local.Name

      Select Case localsender
        Case "TrckBr_LowAlrm_Snd2"
          NumUpDwn_LowAlrm_Snd2.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_LowWarn_Snd2"
          NumUpDwn_LowWarn_Snd2.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighWarn_Snd2"
          NumUpDwn_HighWarn_Snd2.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighAlrm_Snd2"
          NumUpDwn_HighAlrm_Snd2.Value = CDec(localtbdchanged / 10)

      End Select
    End If
  End Sub
  ''' <summary>
  ''' Sender 3 version of the TrackBar-to-spinner copy. The change then flows into
  ''' NumUpDwn_Snd3_ValueChanged.
  ''' </summary>
  Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, _
                                          TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll

    If AllEvntEnb = True Then
      Dim local As TrackBar = CType(sender, TrackBar)
      Dim localtbdchanged As Double = local.Value
      Dim localsender As String = local.Name

      Select Case localsender
        Case "TrckBr_LowAlrm_Snd3"
          NumUpDwn_LowAlrm_Snd3.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_LowWarn_Snd3"
          NumUpDwn_LowWarn_Snd3.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighWarn_Snd3"
          NumUpDwn_HighWarn_Snd3.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighAlrm_Snd3"
          NumUpDwn_HighAlrm_Snd3.Value = CDec(localtbdchanged / 10)

      End Select
    End If
  End Sub
  ''' <summary>
  ''' Sender 4 version of the TrackBar-to-spinner copy. The change then flows into
  ''' NumUpDwn_Snd4_ValueChanged.
  ''' </summary>
  Private Sub TrckBr_Snd4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd4.Scroll, TrckBr_LowWarn_Snd4.Scroll, _
                                          TrckBr_HighWarn_Snd4.Scroll, TrckBr_HighAlrm_Snd4.Scroll

    If AllEvntEnb = True Then
      Dim local As TrackBar = CType(sender, TrackBar)
      Dim localtbdchanged As Double = local.Value
      Dim localsender As String = local.Name

      Select Case localsender
        Case "TrckBr_LowAlrm_Snd4"
          NumUpDwn_LowAlrm_Snd4.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_LowWarn_Snd4"
          NumUpDwn_LowWarn_Snd4.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighWarn_Snd4"
          NumUpDwn_HighWarn_Snd4.Value = CDec(localtbdchanged / 10)

        Case "TrckBr_HighAlrm_Snd4"
          NumUpDwn_HighAlrm_Snd4.Value = CDec(localtbdchanged / 10)

      End Select
    End If
  End Sub
#End Region

#Region "Sender1 Type Selection"

  ''' <summary>
  ''' Maps sender 1's type-list index to a control state and a SndType. Index 0 disables the sender.
  ''' 1, 2 and 13 are pressure. 3, 4, 7 to 12 and 14 are temperature. 5, 6 and 15 are percent. Any
  ''' other non-zero index enables the controls but leaves the input-type list and SndTypIx
  ''' unchanged.
  ''' </summary>
  Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
    If AllEvntEnb = True Then

      ' Zero-based position of sender 1 in objSenderChart_Glb.SndTypIx.
      Dim localSndNum As Integer = 0
      Dim localSndIndex As Integer = 0

      ' SelectedIndex is -1 when nothing is selected; that also falls into Case Else and matches
      ' none of the three type branches.
      localSndIndex = CmbBx_SndTyp_Snd1.SelectedIndex

      Select Case localSndIndex
        ' Index 0 switches the sender off: its groups, name box, graph button and input-type list
        ' are disabled. The list is emptied so no stale input type stays selectable.
        Case 0
          GrpBx_Alrm_Snd1.Enabled = False
          GrpBx_Str_Snd1.Enabled = False
          GrpBx_AlrmLvl_Snd1.Enabled = False
          MskdTxtBx_SndName_Snd1.Enabled = False

          Btn_GrphEdit_Snd1.Enabled = False
          CmbBx_InpTyp_Snd1.Enabled = False
          CmbBx_InpTyp_Snd1.Items.Clear()

        Case Else
          GrpBx_Alrm_Snd1.Enabled = True
          GrpBx_Str_Snd1.Enabled = True
          GrpBx_AlrmLvl_Snd1.Enabled = True

          ' Only indexes 13 and above allow a sender name to be typed; lower indexes keep the name
          ' box disabled.
          If localSndIndex >= 13 Then
            MskdTxtBx_SndName_Snd1.Enabled = True
          Else
            MskdTxtBx_SndName_Snd1.Enabled = False
          End If

          Btn_GrphEdit_Snd1.Enabled = True
          CmbBx_InpTyp_Snd1.Enabled = True

          ' VB's Or and And evaluate both sides, which has no effect here because the operands are
          ' plain comparisons. The three branches cover disjoint index sets, so at most one runs.
          If localSndIndex < 3 Or localSndIndex = 13 Then

            ' The list is cleared before AddRange so pressure entries replace the previous type's
            ' entries instead of being appended to them.
            CmbBx_InpTyp_Snd1.Items.Clear()
            CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
            ' Selecting the first entry raises CmbBx_Snd1_InpTyp_SelectedIndexChanged while
            ' AllEvntEnb is True. That runs the sender-table lookup and SetMaxValSndCntrl for
            ' sender 1 before SndTypIx is written below.
            CmbBx_InpTyp_Snd1.SelectedIndex = 0

            ' Recording the type is what makes later label text from CnvrtUnitToUnitStr use
            ' pressure for this sender.
            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Pressure)


          ElseIf (localSndIndex < 5 And localSndIndex > 2) Or (localSndIndex > 6 And localSndIndex < 13) Or localSndIndex = 14 Then
            ' Temperature branch: indexes 3, 4, 7 to 12 and 14. The list is refilled from
            ' SndTempTypeStrXML and the first entry is selected, which again raises the input-type
            ' handler.
            CmbBx_InpTyp_Snd1.Items.Clear()
            CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd1.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Temperature)

          ElseIf (localSndIndex < 7 And localSndIndex > 4) Or localSndIndex = 15 Then

            ' Percent branch: indexes 5, 6 and 15, filled from SndPercTypeStrXML.
            CmbBx_InpTyp_Snd1.Items.Clear()
            CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd1.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Percent)

          End If

          ' Runs after SndTypIx has been updated, so the refreshed value labels use the newly
          ' chosen type.
          Rfrsh_Snd1_ValLbl()

      End Select

    End If

  End Sub

  ''' <summary>
  ''' Sender 2 version of the type selection, with the same index mapping. It writes SndTypIx index
  ''' 1 and finishes with Rfrsh_Snd2_ValLbl.
  ''' </summary>
  Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
    If AllEvntEnb = True Then

      ' Position of sender 2 in SndTypIx; it matches the index that NumUpDwn_Snd2_ValueChanged
      ' reads.
      Dim localSndNum As Integer = 1
      Dim localSndIndex As Integer = 0

      localSndIndex = CmbBx_SndTyp_Snd2.SelectedIndex

      Select Case localSndIndex
        Case 0
          GrpBx_Alrm_Snd2.Enabled = False
          GrpBx_Str_Snd2.Enabled = False
          GrpBx_AlrmLvl_Snd2.Enabled = False
          MskdTxtBx_SndName_Snd2.Enabled = False

          Btn_GrphEdit_Snd2.Enabled = False
          CmbBx_InpTyp_Snd2.Enabled = False
          CmbBx_InpTyp_Snd2.Items.Clear()

        Case Else

          GrpBx_Alrm_Snd2.Enabled = True
          GrpBx_Str_Snd2.Enabled = True
          GrpBx_AlrmLvl_Snd2.Enabled = True


          If localSndIndex >= 13 Then
            MskdTxtBx_SndName_Snd2.Enabled = True
          Else
            MskdTxtBx_SndName_Snd2.Enabled = False
          End If

          Btn_GrphEdit_Snd2.Enabled = True
          CmbBx_InpTyp_Snd2.Enabled = True

          If localSndIndex < 3 Or localSndIndex = 13 Then
            CmbBx_InpTyp_Snd2.Items.Clear()
            CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd2.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Pressure)

          ElseIf (localSndIndex < 5 And localSndIndex > 2) Or (localSndIndex > 6 And localSndIndex < 13) Or localSndIndex = 14 Then
            CmbBx_InpTyp_Snd2.Items.Clear()
            CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd2.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Temperature)

          ElseIf (localSndIndex < 7 And localSndIndex > 4) Or localSndIndex = 15 Then
            CmbBx_InpTyp_Snd2.Items.Clear()
            CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd2.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Percent)

          End If

          Rfrsh_Snd2_ValLbl()


      End Select

    End If


  End Sub

  ''' <summary>
  ''' Sender 3 version of the type selection, writing SndTypIx index 2 and refreshing with
  ''' Rfrsh_Snd3_ValLbl.
  ''' </summary>
  Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
    If AllEvntEnb = True Then

      Dim localSndNum As Integer = 2
      Dim localSndIndex As Integer = 0

      localSndIndex = CmbBx_SndTyp_Snd3.SelectedIndex

      Select Case localSndIndex
        Case 0
          GrpBx_Alrm_Snd3.Enabled = False
          GrpBx_Str_Snd3.Enabled = False
          GrpBx_AlrmLvl_Snd3.Enabled = False
          MskdTxtBx_SndName_Snd3.Enabled = False
          Btn_GrphEdit_Snd3.Enabled = False
          CmbBx_InpTyp_Snd3.Enabled = False
          CmbBx_InpTyp_Snd3.Items.Clear()

        Case Else

          GrpBx_Alrm_Snd3.Enabled = True
          GrpBx_Str_Snd3.Enabled = True
          GrpBx_AlrmLvl_Snd3.Enabled = True

          If localSndIndex >= 13 Then
            MskdTxtBx_SndName_Snd3.Enabled = True
          Else
            MskdTxtBx_SndName_Snd3.Enabled = False
          End If

          Btn_GrphEdit_Snd3.Enabled = True
          CmbBx_InpTyp_Snd3.Enabled = True

          If localSndIndex < 3 Or localSndIndex = 13 Then
            CmbBx_InpTyp_Snd3.Items.Clear()
            CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd3.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Pressure)

          ElseIf (localSndIndex < 5 And localSndIndex > 2) Or (localSndIndex > 6 And localSndIndex < 13) Or localSndIndex = 14 Then
            CmbBx_InpTyp_Snd3.Items.Clear()
            CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd3.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Temperature)

          ElseIf (localSndIndex < 7 And localSndIndex > 4) Or localSndIndex = 15 Then
            CmbBx_InpTyp_Snd3.Items.Clear()
            CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd3.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Percent)

          End If

          Rfrsh_Snd3_ValLbl()

      End Select

    End If

  End Sub

  ''' <summary>
  ''' Sender 4 version of the type selection, writing SndTypIx index 3 and refreshing with
  ''' Rfrsh_Snd4_ValLbl.
  ''' </summary>
  Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd4.SelectedIndexChanged
    If AllEvntEnb = True Then

      Dim localSndNum As Integer = 3
      Dim localSndIndex As Integer = 0

      localSndIndex = CmbBx_SndTyp_Snd4.SelectedIndex

      Select Case localSndIndex
        Case 0
          GrpBx_Alrm_Snd4.Enabled = False
          GrpBx_Str_Snd4.Enabled = False
          GrpBx_AlrmLvl_Snd4.Enabled = False
          MskdTxtBx_SndName_Snd4.Enabled = False
          Btn_GrphEdit_Snd4.Enabled = False
          CmbBx_InpTyp_Snd4.Enabled = False
          CmbBx_InpTyp_Snd4.Items.Clear()

        Case Else

          GrpBx_Alrm_Snd4.Enabled = True
          GrpBx_Str_Snd4.Enabled = True
          GrpBx_AlrmLvl_Snd4.Enabled = True

          If localSndIndex >= 13 Then
            MskdTxtBx_SndName_Snd4.Enabled = True
          Else
            MskdTxtBx_SndName_Snd4.Enabled = False
          End If

          Btn_GrphEdit_Snd4.Enabled = True
          CmbBx_InpTyp_Snd4.Enabled = True

          If localSndIndex < 3 Or localSndIndex = 13 Then

            CmbBx_InpTyp_Snd4.Items.Clear()
            CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd4.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Pressure)

          ElseIf (localSndIndex < 5 And localSndIndex > 2) Or (localSndIndex > 6 And localSndIndex < 13) Or localSndIndex = 14 Then

            CmbBx_InpTyp_Snd4.Items.Clear()
            CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd4.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Temperature)

          ElseIf (localSndIndex < 7 And localSndIndex > 4) Or localSndIndex = 15 Then

            CmbBx_InpTyp_Snd4.Items.Clear()
            CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray())
            CmbBx_InpTyp_Snd4.SelectedIndex = 0

            objSenderChart_Glb.SndTypIx(localSndNum) = CInt(SndType.Percent)
          End If

          Rfrsh_Snd4_ValLbl()

      End Select

    End If

  End Sub

  ''' <summary>
  ''' Runs when sender 1's input type changes, including when the type handler selects entry 0 after
  ''' refilling the list. It passes the entry text and sender number 0 to FindIndexSetSenderTable,
  ''' then calls SetMaxValSndCntrl for sender 0.
  ''' </summary>
  Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged


    If AllEvntEnb = True Then
      Dim localSndIndex As Integer = 0

      ' The "---" entry skips the sender-table lookup. SetMaxValSndCntrl below still runs for the
      ' sender either way.
      If CmbBx_InpTyp_Snd1.SelectedItem.ToString = "---" Then
      Else
        ' localSndIndex is the sender's zero-based number (0 here), not the position of the item
        ' in the list.
        FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, localSndIndex)
      End If

      ' Called after the lookup so it works on whatever the lookup left for this sender.
      SetMaxValSndCntrl(localSndIndex)
    End If


  End Sub

  ''' <summary>
  ''' Sender 2 version, passing sender number 1 to FindIndexSetSenderTable and SetMaxValSndCntrl.
  ''' </summary>
  Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged

    If AllEvntEnb = True Then
      Dim localSndIndex As Integer = 1

      If CmbBx_InpTyp_Snd2.SelectedItem.ToString = "---" Then
      Else
        FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, localSndIndex)
      End If

      SetMaxValSndCntrl(localSndIndex)
    End If

  End Sub

  ''' <summary>
  ''' Sender 3 version, passing sender number 2 to FindIndexSetSenderTable and SetMaxValSndCntrl.
  ''' </summary>
  Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged


    If AllEvntEnb = True Then

      Dim localSndIndex As Integer = 2

      If CmbBx_InpTyp_Snd3.SelectedItem.ToString = "---" Then
      Else
        FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, localSndIndex)
      End If


      SetMaxValSndCntrl(localSndIndex)

    End If

  End Sub

#End Region

#End Region

End Class
End Namespace
