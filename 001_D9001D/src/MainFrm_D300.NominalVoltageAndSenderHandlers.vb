' Keeps each numeric box on this configuration form in step with its paired track bar, and keeps
' each sender's four threshold boxes in order. Every handler first checks AllEvntEnb, so code that
' fills these controls can clear that flag to stop the handlers from firing in a chain. Each track
' bar holds ten times its box's value as an integer. Copying from box to bar multiplies by 10, and
' copying from bar to box divides by 10. The nominal-frequency handlers also refresh the limit
' labels, and the GnVltTrns handlers also refresh the displayed values. Each sender check box
' enables or disables the controls of its threshold. Each sender box pushes the other thresholds
' apart so that low alarm < low warn < high warn < high alarm.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors the box into its track bar and derives NumUpDwn_Cnfg_GnNomVlt2 by dividing by 1.732.
    ''' For example, 400.0 gives a bar value of 4000 and a derived value of 400 / 1.732 ≈ 230.95. No
    ''' Handles clause is attached here, so this runs only if it is wired to an event elsewhere.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            ' TrackBar.Value throws when given a value outside the bar's Minimum..Maximum, so the
            ' bar's range has to cover ten times the box's range. Convert.ToInt32 rounds a decimal
            ' to the nearest integer, and a .5 result goes to the even neighbour.
            TrckBr_Cnfg_GnNomVltPhPh2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10D)
            Dim ValTmp As Decimal = CDec(NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D)
            ' The result is clamped to the target box's own limits because NumericUpDown.Value
            ' throws outside Minimum..Maximum. For example, if that box's Maximum were 200, then
            ' 230.95 would be stored as 200.
            If ValTmp < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then ValTmp = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            If ValTmp > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then ValTmp = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            ' Setting Value raises the target box's ValueChanged event only when the value
            ' actually differs from the current one.
            NumUpDwn_Cnfg_GnNomVlt2.Value = ValTmp
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse of the copy above: a bar value of 4000 becomes 400.0 in the box. The
    ''' result is always an exact tenth, so the box sets the bar back to the same integer.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value / 10D)
        End If
    End Sub

    ''' <summary>
    ''' Changing the nominal frequency moves the limits shown on both the generator and mains
    ''' frequency labels, so both labels are recomputed after the bar is synced. Both setters are
    ''' passed &amp;HFF, as every call in this file does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq2.Value * 10D)
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user movement, not by setting Value in code. Writing the box here
    ''' therefore runs the box's ValueChanged handler, which sets the bar to the value it already
    ''' has and does not bring control back here. Through that handler plus the calls below, both
    ''' label setters end up running twice for each scroll step.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value / 10D)
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    ''' <summary>
    ''' The GnVltTrns value feeds the voltage limit labels for both generator and mains.
    ''' RfrshDisplydVal then runs after those labels are updated, which is the order both of these
    ''' handlers keep.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltTrns.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltTrns.Value * 10D)
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' For example, a bar value of 15 puts 1.5 into the box. The box's own ValueChanged handler
    ''' then repeats the label and display refresh before this handler repeats them again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value / 10D)
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

#Region "Sounds"
    ''' <summary>
    ''' Enables or disables the controls for one threshold of sender 1 when the user ticks its check
    ''' box. The track bar, box and value label of each threshold follow only their own check box.
    ''' The low alarm and low warn thresholds share MskdTxtBx_LowAlrm_Snd1, and the high pair share
    ''' MskdTxtBx_HighAlrm_Snd1. A shared masked box stays enabled while either check box of its
    ''' pair is ticked. When AllEvntEnb is false, nothing changes here, so code that loads the check
    ''' states must set the enabled states itself.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowWarnEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, _
                                                                                     ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_HighAlrmEnb_Snd1.CheckedChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As CheckBox = DirectCast(sender, CheckBox)
            ' Matching on the sender's Name, compared against each field's Name, picks which of
            ' the four check boxes changed. Because the cases read the fields' Name properties,
            ' renaming a control in the designer keeps the match working.
            Select Case ObjTemp.Name
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False
                        ' The shared masked box is turned off only when the partner check box is
                        ' also clear. For example, with low alarm unticked and low warn still
                        ' ticked, the alarm controls go grey but MskdTxtBx_LowAlrm_Snd1 stays
                        ' usable.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Ticking low warn also re-enables the masked box it shares with low
                        ' alarm, even if low alarm is off.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        ' The high warn and high alarm check boxes share MskdTxtBx_HighAlrm_Snd1,
                        ' using the same either-one-ticked rule as the low pair.
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd1.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd1.Name
                    If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                        TrckBr_HighAlrm_Snd1.Enabled = True
                        NumUpDwn_HighAlrm_Snd1.Enabled = True
                        Lbl_Val_HighAlrm_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd1.Enabled = False
                        NumUpDwn_HighAlrm_Snd1.Enabled = False
                        Lbl_Val_HighAlrm_Snd1.Enabled = False
                        If ChckBx_HighWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same enable rules as the sender 1 handler, applied to the Snd2 controls. Low alarm
    ''' and low warn share MskdTxtBx_LowAlrm_Snd2, high warn and high alarm share
    ''' MskdTxtBx_HighAlrm_Snd2, and each shared box is disabled only when both of its check boxes
    ''' are clear.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowWarnEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
                                                                                     ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_HighAlrmEnb_Snd2.CheckedChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As CheckBox = DirectCast(sender, CheckBox)
            Select Case ObjTemp.Name
                Case ChckBx_LowAlrmEnb_Snd2.Name
                    If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False
                        If ChckBx_LowWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False
                        If ChckBx_HighWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same enable rules again for the Snd3 controls. Any change to these rules must be
    ''' made in all three sender handlers to keep them consistent.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowWarnEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, _
                                                                                     ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_HighAlrmEnb_Snd3.CheckedChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As CheckBox = DirectCast(sender, CheckBox)
            Select Case ObjTemp.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        If ChckBx_LowWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd3.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False
                        If ChckBx_HighWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever one of sender 1's four threshold boxes changes. It refreshes that threshold's
    ''' label, syncs its track bar and shifts the other thresholds to preserve low alarm &lt; low
    ''' warn &lt; high warn &lt; high alarm. Each shifted box raises ValueChanged and re-enters this
    ''' handler, so a single edit can cascade through every threshold until the order holds.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, _
                                                                                     NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' The value is taken as a Double because CnvrtUnitToUnitStr is called with a Double.
            ' The Decimal additions below are then done in Double and converted back with CDec.
            Dim ValTemp As Double = CDbl(ObjTemp.Value)
            Select Case ObjTemp.Name
                ' These cases compare against literal control names, unlike the check box
                ' handlers. A designer rename would therefore make a box silently match no case.
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' SndTypIx(0) selects the conversion used for sender 1. Senders 2 and 3 use
                    ' indexes 1 and 2 in their handlers.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(0))
                    ' CInt also rounds a .5 result to the even neighbour. Since the boxes move in
                    ' tenths, ValTemp * 10 is normally already whole.
                    TrckBr_LowAlrm_Snd1.Value = CInt(ValTemp * 10D)
                    ' When low alarm rises to meet or pass a higher threshold, that threshold is
                    ' placed just above it in steps of 0.1. For example, with low warn 2.0, high
                    ' warn 5.0 and high alarm 6.0, setting low alarm to 2.0 moves only low warn to
                    ' 2.1. Setting low alarm to 5.5 instead gives 5.6, 5.7 and 6.0, because high
                    ' alarm is still above 5.5.
                    If ValTemp >= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(ValTemp + 0.2D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(ValTemp + 0.3D)
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = CInt(ValTemp * 10D)
                    ' Low warn sits second in the order, so it pushes the two high thresholds
                    ' upward. Below, it pushes low alarm downward to stay 0.1 underneath it.
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(ValTemp + 0.2D)
                    ' For example, with low alarm 3.0, lowering low warn to 2.5 makes low alarm
                    ' 2.4. That change re-enters this handler for low alarm, where no higher
                    ' threshold needs to move.
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(ValTemp - 0.1D)
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CInt(ValTemp * 10D)
                    ' High warn pushes high alarm up by 0.1 and pushes the two low thresholds down
                    ' by 0.1 and 0.2. Each threshold is pushed only when the new value meets or
                    ' crosses it.
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(ValTemp + 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(ValTemp - 0.2D)
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = CInt(ValTemp * 10D)
                    ' High alarm is at the top of the order, so it can only push the others
                    ' downward, by 0.1, 0.2 and 0.3. For example, with high warn at 8.0, setting
                    ' high alarm to 7.0 moves high warn to 6.9.
                    If ValTemp <= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(ValTemp - 0.2D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(ValTemp - 0.3D)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps sender 2's four thresholds ordered exactly as sender 1's handler does. It uses
    ''' SndTypIx(1) for the labels, and each pushed box re-enters this handler through its
    ''' ValueChanged event.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, _
                                                                                     NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim ValTemp As Double = CDbl(ObjTemp.Value)
            ' The Snd2 cases also match on literal names, so they must equal the designer names of
            ' the Snd2 boxes.
            Select Case ObjTemp.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = CInt(ValTemp * 10D)
                    ' Raising low alarm to 4.0 while low warn is 3.8 sets low warn to 4.1. Each
                    ' higher threshold is lifted only if the new value meets or passes it.
                    If ValTemp >= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(ValTemp + 0.2D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(ValTemp + 0.3D)
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(ValTemp * 10D)
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(ValTemp + 0.2D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(ValTemp - 0.1D)
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(ValTemp * 10D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(ValTemp + 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(ValTemp - 0.2D)
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(ValTemp * 10D)
                    If ValTemp <= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(ValTemp - 0.2D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(ValTemp - 0.3D)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps sender 3's four thresholds ordered in the same way, using SndTypIx(2) for the value
    ''' labels.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, _
                                                                                     NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged
        If AllEvntEnb = True Then
            Dim ObjTemp As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim ValTemp As Double = CDbl(ObjTemp.Value)
            Select Case ObjTemp.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = CInt(ValTemp * 10D)
                    ' As with the other senders, the offsets 0.1, 0.2 and 0.3 leave one tenth
                    ' between each threshold that gets moved.
                    If ValTemp >= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(ValTemp + 0.2D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(ValTemp + 0.3D)
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = CInt(ValTemp * 10D)
                    If ValTemp >= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(ValTemp + 0.1D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(ValTemp + 0.2D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(ValTemp - 0.1D)
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(ValTemp * 10D)
                    If ValTemp >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(ValTemp + 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(ValTemp - 0.2D)
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(ValTemp, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(ValTemp * 10D)
                    ' Lowering high alarm to 1.0 while all three lower thresholds sit above it
                    ' gives 0.9, 0.8 and 0.7.
                    If ValTemp <= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(ValTemp - 0.1D)
                    If ValTemp <= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(ValTemp - 0.2D)
                    If ValTemp <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(ValTemp - 0.3D)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Converts a user scroll on one of sender 1's track bars into its box value by dividing by 10,
    ''' so a bar value of 35 gives 3.5. Setting the box runs NumUpDwn_Snd1_ValueChanged, which
    ''' updates the label, writes the same bar value back and reorders the other thresholds. Every
    ''' box it moves also moves its own bar.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, _
                                                                             TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb = True Then
            Dim ObjTemp As TrackBar = DirectCast(sender, TrackBar)
            Dim ValTemp As Double = CDbl(ObjTemp.Value)
            Select Case ObjTemp.Name
                Case "TrckBr_LowAlrm_Snd1"
                    ' CDec(ValTemp / 10D) gives an exact tenth, so the value written back through
                    ' CInt(ValTemp * 10D) equals the bar's current value.
                    NumUpDwn_LowAlrm_Snd1.Value = CDec(ValTemp / 10D)
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = CDec(ValTemp / 10D)
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = CDec(ValTemp / 10D)
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = CDec(ValTemp / 10D)
            End Select
        End If
    End Sub
#End Region

End Class
End Namespace
