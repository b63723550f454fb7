' Keeps each numeric entry box on the generator and plant configuration tabs in step with its
' trackbar, and keeps settings that appear on two tabs equal to each other. Every handler acts
' only while MBVariable.AllEvntEnb is true, so while the flag is false, setting any of these
' controls leaves its partners as they are. A user scroll writes the box, the box's ValueChanged
' writes the trackbar back, and where a setting has a twin box the value is also copied there,
' whose own handler writes back the same value and so ends the chain. Trackbar positions hold the
' box value times a fixed factor of 1, 2 or 10, and the four frequency limit trackbars are divided
' by 10 into their boxes.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form


#Region "Events"
    '***************************************************************************************************************************************************
    '
    '                                                         EVENTS CONFIGURAZIONE IMPIANTI
    '
    '***************************************************************************************************************************************************

#Region "TAB CONFIGURAZIONE GRUPPI"

    'Scroll trackbar
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_GnLFrqShd.Scroll, _
        TrckBr_Cnfg_GnLFrqWrn.Scroll, _
        TrckBr_Cnfg_GnHFrqWrn.Scroll, _
        TrckBr_Cnfg_GnHFrqShd.Scroll

        'aggiorna numericupdn senza invocare events
        If (MBVariable.AllEvntEnb) Then

            ' The handler is shared by four trackbars, so the sender is converted to TrackBar
            ' implicitly; a sender of any other type would throw InvalidCastException here.
            Dim HotTb As TrackBar = sender
            ' The position is taken as Double, so the divisions below are floating point and the
            ' result is converted to Decimal when assigned to the box.
            Dim HotTbVal As Double = HotTb.Value
            ' The case is chosen by the control's Name string, so renaming one of these trackbars
            ' in the designer makes no case match and its scroll is then ignored without any
            ' error.
            Dim HotTbName As String = HotTb.Name

            Select Case HotTbName
                Case "TrckBr_Cnfg_GnLFrqShd"
                    ' The trackbar holds tenths: position 475 puts 47.5 in the box; a result
                    ' outside the box's Minimum to Maximum range raises
                    ' ArgumentOutOfRangeException.
                    NumUpDwn_Cnfg_GnLFrqShd.Value = HotTbVal / 10
                    'Aggiorna limite visualizzazione
                    GensFrqLimLblSet(0)

                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = HotTbVal / 10
                    ' GensFrqLimLblSet gets one index per limit, 0 to 3 in the same order as the
                    ' trackbars in the Handles list, so a new limit needs its own unused index.
                    GensFrqLimLblSet(1)

                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = HotTbVal / 10
                    GensFrqLimLblSet(2)

                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = HotTbVal / 10
                    ' Index 3 is the last of the four; any trackbar added to the Handles list also
                    ' needs a case here, or its scroll updates nothing.
                    GensFrqLimLblSet(3)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' NumUpDwn_Cnfg_GnFrqFlTmr and NumUpDwn_Cnfg_GnFrqFl_Tmr show the same setting on two tabs;
    ''' each one's ValueChanged copies into the other, and the echo stops because a NumericUpDown
    ''' raises ValueChanged only when its value actually changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Convert.ToInt32 on a Decimal rounds half to even, so if the box allows fractions,
            ' 12.5 moves the trackbar to 12 and 13.5 to 14 while the box keeps its fraction; a
            ' trackbar range narrower than the box range would throw ArgumentOutOfRangeException.
            TrckBr_Cnfg_GnFrqFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            ' The twin's handler then sets its own trackbar and writes this box back with an equal
            ' value, which raises no further event.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised by user drags and keys, not by code setting Value, so the writes to this
    ''' trackbar in the ValueChanged handlers never loop back into this method.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Writing the box raises its ValueChanged, which sets this trackbar to the position it
            ' already has and copies the value into the twin box.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            ' After the chain started above the twin normally already holds this value, so this
            ' assignment raises no event.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    'NumUpDown
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1: the trackbar position is the box value rounded to a whole number.
            TrckBr_Cnfg_GnCTPrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Integer position to Decimal is exact, so the box gets the same whole number the
            ' trackbar shows.
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnCTSec.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTSec.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub

    '--- OVERCURRENT PROTECTION LEVEL 1 ---

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Same factor 1 pairing as the other protection settings; keep the trackbar Minimum
            ' and Maximum equal to the box range so this never throws.
            TrckBr_Cnfg_GnOvrCur1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    '--- OVERCURRENT PROTECTION LEVEL 2 ---

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnOvrCur2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' The ValueChanged raised by this write sends the same whole number back to the
            ' trackbar, so the position does not move.
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnOvrCurMul.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub

    '--- UNBALANCE CURRENT PROTECTION ---

    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Unbalance current uses factor 10, so the trackbar moves in tenths: 2.3 in the box
            ' sets position 23, and 2.55 gives 25.5, rounded half to even to 26.
            TrckBr_Cnfg_GnUnBlCur.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlCur.Value * 10D)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' An Integer divided by 10D gives a Decimal, so position 23 becomes exactly 2.3, and
            ' the ValueChanged raised here multiplies it back to 23.
            NumUpDwn_Cnfg_GnUnBlCur.Value = TrckBr_Cnfg_GnUnBlCur.Value / 10D
        End If
    End Sub

    ' REVERSE POWER WARNING
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnRvPwWrn.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
        End If
    End Sub

    '--- DAMPING TO REVERSE POWER ALARM---

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub

    '--- REVERSE POWER  PROTECTION TIMER---
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1, as for the other timers on this tab.
            TrckBr_Cnfg_GnRvPwTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            ' NumUpDwn_Cnfg_GnRevPow_Tmr on the protection timers tab is the twin of this box; its
            ' handler copies the value back, which stops once both are equal.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            ' Normally already equal through the ValueChanged chain of the line above, so no
            ' further event follows.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    '--- DAMPING TO OVERLOAD ALARM---

    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1, with no twin box, so only this trackbar follows the entry.
            TrckBr_Cnfg_GnOvrLdLDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub

    '--- OVERLOAD PROTECTION TIMER ---

    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            ' NumUpDwn_Cnfg_GnOvrLd_Tmr is the twin on the protection timers tab, and it copies
            ' back here in its own handler.
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            ' Writing both boxes directly keeps them equal even if the chain from the line above
            ' stops early because a value did not change.
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    '--- OVERLOAD PROTECTION WARNING LIMIT ---

    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1, no twin.
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    '--- LOAD SHEDDING LOWER LIMIT ---

    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' The lower and higher load shedding limits are synced separately; nothing here keeps
            ' the lower limit below the higher one.
            TrckBr_Cnfg_GnLdShLLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    '--- LOAD SHEDDING HIGHER LIMIT ---

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1, no twin.
            TrckBr_Cnfg_GnLdShHLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    '--- LOAD SHEDDING ADD STEP DELAY ---
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnLdShAdDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' NumUpDwn_Cnfg_GnLdAd_Dly on the protection timers tab is the twin of this delay.
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    '--- LOAD SHEDDING ADD STEP SUB-DELAY ---
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        ' This setting is also corrected when focus leaves the box: the value ClmpValue returns
        ' for the bounds 0.5 and 1 is written back, and if it differs, the ValueChanged handler
        ' below updates the trackbar and the twin.
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento

        If (MBVariable.AllEvntEnb) Then
            ' Factor 2 gives half steps: 0.5 maps to position 1 and 1 to 2; an entry of 0.75 gives
            ' 1.5, rounded half to even to 2, so the trackbar shows the position for 1 while the
            ' box still holds 0.75.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2D)
            ' The twin NumUpDwn_Cnfg_GnLdAdSb_Dly doubles the value into its own trackbar and
            ' copies it back here.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Decimal division by 2 makes odd positions exact halves: position 3 gives 1.5 in both
            ' boxes.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
            ' The twin gets the same halved value, so both tabs show one sub-delay.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
        End If
    End Sub

    '--- MAINS UNDER VOLTAGE FAILURE PROTECTION TIMER ---
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            ' NumUpDwn_Cnfg_MnVltFl gets the same value, so the mains voltage fail timer reads the
            ' same in both places.
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            ' Copies the raw position, factor 1, matching what the line above put in this box.
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            ' NumUpDwn_Cnfg_FrqFlTmr is kept equal to this mains frequency fail timer.
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            ' Factor 1 copy of the position into the second box.
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

#End Region

#Region "TAB CONFIGURAZIONE CONTATTORI IMPIANTO"

    'Aggiornamento trackbar
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10: a transition time of 0.3 sets position 3; a hundredth such as 0.35 gives
            ' 3.5, rounded half to even to 4.
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10D)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll

        'aggiorna numericupdwn -- mette evento NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged
        If (MBVariable.AllEvntEnb) Then
            ' Position 7 gives 0.7; the ValueChanged raised here multiplies it back to 7, so the
            ' round trip leaves the trackbar where the user put it.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D
        End If

    End Sub

    'Aggiornamento trackbar
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Same factor 10 as the transition timer; the trackbar Maximum must be ten times the
            ' box Maximum.
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10D)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll

        'aggiorna numericupdwn -- mette evento NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged
        If (MBVariable.AllEvntEnb) Then
            ' Tenths, as in the other contactor timers of this tab.
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
        End If

    End Sub

    'Aggiornamento trackbar
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10, same rounding as the close pulse timer.
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10D)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll

        'aggiorna numericupdwn -- mette evento NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
        End If

    End Sub

    'Aggiornamento trackbar
    ' *** TIMER UV COIL ***
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10; the trackbar range must cover ten times the box range.
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10D)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Position divided by 10D gives the box value in tenths.
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
        End If
    End Sub

    'Aggiornamento trackbar
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' This timer uses factor 2, half steps, unlike the factor 10 of the other contactor
            ' timers here: 1.5 sets position 3.
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2D)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll

        'aggiorna numericupdwn -- mette evento NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged
        If (MBVariable.AllEvntEnb) Then
            ' Position 3 gives 1.5; the ValueChanged raised here doubles it back to 3.
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
        End If

    End Sub

#End Region

#Region "TAB CONFIGURAZIONE CONTATTORI GRUPPO"

    ' *** GROUND VOLTAGE HYSTERESIS VALUE ***
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            ' Factor 1 for the hysteresis value.
            TrckBr_Cnfg_GnVltHys.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltHys.Value)

            'aggiorna i valori Voltage Faila Up e Down sulla griglia
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' RfrshDisplydVal runs only inside the flag check, so hysteresis changes made while the flag
    ''' is false don't reach it from here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' The ValueChanged raised here also calls RfrshDisplydVal, so one scroll refreshes the
            ' grid twice.
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value

            'aggiorna i valori Voltage Faila Up e Down sulla griglia
            RfrshDisplydVal()
        End If
    End Sub

    ' *** GROUND VOLTAGE FAIL TIMER ***
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            ' NumUpDwn_Cnfg_GnVltFlTmr gets the same value, so the voltage fail timer matches in
            ' both places.
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            ' Factor 1 copy of the position into the second box.
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ' *** GROUND FREQUENCY FAIL TIMER ***
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            ' The twin of NumUpDwn_Cnfg_GnFrqFlTmr on the groups tab; each copies into the other,
            ' and the copying stops once the values match.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            ' Normally equal already through the chain above, so this raises no further event.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ' *** GROUND CONTACTOR TRANSITION TIME ***
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10, as for the plant contactor transition timer.
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10D)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Tenths back from the trackbar position.
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub

    ' *** GROUND CONTACTOR CLOSE PULSE TIME ***
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10; 0.25 gives 2.5, rounded half to even to 2.
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10D)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Position 2 gives 0.2 in the box.
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub

    ' *** GROUND CONTACTOR OPEN PULSE TIME ***
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10, same rounding rule as the close pulse.
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10D)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Tenths, exact Decimal division.
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub

    ' *** GROUND CONTACTOR UV COIL TIME ***
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 10 for the UV coil time.
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10D)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Position 12 gives 1.2; the raised ValueChanged sends 12 back to the trackbar.
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
        End If
    End Sub

    ' *** GROUND CONTACTOR OPEN CLOSE FLAG TIMER ***
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 2, half steps, like the plant open-close timer.
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2D)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' Multiplying by 0.5D gives the same Decimal as the division by 2D used in the other
            ' half-step handlers: position 5 gives 2.5.
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If
    End Sub

#End Region

#Region "TAB CONFIGURAZIONE TIMERS PROTEZIONI GRUPPO"

    ''' <summary>
    ''' Twin of NumUpDwn_Cnfg_GnRvPwTmr on the groups tab; the mirror copy in each handler keeps the
    ''' two reverse power timers equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        'aggiorna valore trackbar senza richiamarne l'evento
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
            ' The twin's handler sets its own trackbar and writes this box back with an equal
            ' value, ending the chain.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            ' Normally already equal through the line above, so no further event follows.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    '--- OVERLOAD PROTECTION TIMER ---

    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
            ' Twin of NumUpDwn_Cnfg_GnOvrLdTmr; each copies into the other, and the copying stops
            ' once the values match.
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        'Set numericupdwn
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            ' Copies the position into the twin, factor 1, matching this box.
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    '--- LINE WAIT TIMER ---

    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            ' Factor 1 and no twin, so only this trackbar follows the line wait entry.
            TrckBr_Cnfg_GnLnWait_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            ' The ValueChanged raised here sets the trackbar to the position it already has.
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    ' *** LOAD SHEDDING ADD STEP DELAY ***
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged

        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
            ' Twin of NumUpDwn_Cnfg_GnLdShAdDly on the groups tab.
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll

        'aggiorna numericupdwn
        If (MBVariable.AllEvntEnb) Then
            'aggiorna numericupdwn -- mette evento NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value

            ' Normally equal already after the ValueChanged chain started just above, so no
            ' further event follows.
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If

    End Sub

    '--- LOAD SHEDDING ADD STEP SUB-DELAY ---

    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            ' Factor 2, half steps, matching the twin's trackbar: 0.5 sets position 1.
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2D)
            ' Copying to NumUpDwn_Cnfg_GnLdShAdSbDly sets its trackbar and copies back an equal
            ' value; its Leave bounds are not applied here, only when that box loses focus.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll

        If (MBVariable.AllEvntEnb) Then
            ' Position 1 gives 0.5; odd positions give exact halves.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            ' Both boxes get the same halved value, so the sub-delay reads the same on both tabs.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If

    End Sub

#End Region

#End Region

End Class
End Namespace
