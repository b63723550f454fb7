' Keeps each configuration value on the form shown twice, as a NumericUpDown and a TrackBar. Each
' ValueChanged handler copies the number into its track bar, and each Scroll handler copies the
' bar back into the box. Every handler does nothing while AllEvntEnb is False, so values can be
' loaded into the controls without the pairs rewriting each other. Some bars hold tenths (box
' value times 10), some pairs of limits push the partner away by one to keep their order, and some
' handlers also mirror a timer into a second box or refresh voltage and frequency labels. A
' TrackBar raises Scroll only on user action, so setting it from code ends the chain instead of
' looping back.
#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

Namespace D9001D

Partial Public Class MainFrm_D300
	Inherits System.Windows.Forms.Form

#Region "Methods"

	''' <summary>
	''' The bar moves in whole steps and the box takes the same number unscaled; assigning Value
	''' raises the box's ValueChanged only when the number differs.
	''' </summary>
	Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_VFlDly_Chrg.Value = CDec(TrckBr_Cnfg_VFlDly_Chrg.Value)

		End If

	End Sub

	''' <summary>
	''' Besides syncing the bar, this pair refreshes the displayed values through RfrshDisplydVal on
	''' every change.
	''' </summary>
	Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged

		If AllEvntEnb = True Then

			' Convert.ToInt32 on a Decimal rounds half to even, so 11.5 and 12.5 both give 12; the
			' assignment throws if the result lies outside the bar's Minimum..Maximum.
			TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)

			RfrshDisplydVal()

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll

		If AllEvntEnb = True Then

			' Setting the box raises its ValueChanged when the number changed, which writes the
			' same number back to the bar and already calls RfrshDisplydVal.
			NumUpDwn_Cnfg_Vlt_CrnkCt.Value = CDec(TrckBr_Cnfg_Vlt_CrnkCt.Value)

			' The refresh therefore runs a second time on a scroll, once through the chained
			' handler and once here.
			RfrshDisplydVal()

		End If

	End Sub

#Region "Automatic"

	Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged

		If AllEvntEnb = True Then

			' Plain one-to-one pair: the box value goes to the bar unscaled, and the Scroll
			' handler below returns it the same way.
			TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_Frq_CrnkCt.Value = CDec(TrckBr_Cnfg_Frq_CrnkCt.Value)

		End If

	End Sub

#End Region 'Automatic

#Region "RPM"

	Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged

		If AllEvntEnb = True Then

			' Same unscaled pairing as the other whole-number settings; no other control depends
			' on this value here.
			TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_Rpm_CrnkCt.Value = CDec(TrckBr_Cnfg_Rpm_CrnkCt.Value)

		End If

	End Sub

#End Region 'RPM

#Region "Genset Voltage"

	Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged

		If AllEvntEnb = True Then

			' The bar works in tenths: a box value of 13.8 becomes 138 on the bar, and the Scroll
			' handler divides by 10 to return 13.8.
			TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10D)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll

		If AllEvntEnb = True Then

			' The division is done in Decimal (10D), so 138 gives exactly 13.8 with no binary
			' rounding.
			NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10D

		End If

	End Sub

#End Region 'Genset Voltage

#Region "Several Timers"

	Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)

			'Same Value For Both
			NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Tmr_Crnk.Value)

			'Same Value For Both
			NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(TrckBr_Cnfg_Tmr_Crnk.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)

			'Same Value For Both
			NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value

		End If

	End Sub

	Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_RestTmr_Crnk.Value)

			'Same Value For Both
			NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(TrckBr_Cnfg_RestTmr_Crnk.Value)

		End If

	End Sub

#End Region 'Several Timers

#Region "Oil Pressure Alarm"

	Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged

		If AllEvntEnb = True Then

			' Whole-number pair with no partner limit and no display refresh.
			TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = CDec(TrckBr_Cnfg_DlyOilPrs_CrnkC.Value)

		End If

	End Sub

#End Region 'Oil Pressure Alarm

#Region "Pump Limits"

	Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged

		' Returns before the cast, so values loaded while events are off never move the partner
		' limit.
		If AllEvntEnb = False Then Exit Sub

		' One handler serves both boxes; the cast holds because only NumericUpDown events are
		' listed, and the Case strings must match the controls' Name properties or neither branch
		' runs.
		Dim Ctrl As NumericUpDown = CType(sender, NumericUpDown)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "NumUpDwn_Cnfg_LLim_Pmp"

				TrckBr_Cnfg_LLim_Pmp.Value = CInt(CtrlValue)

				' Keeps the high limit strictly above the low one: with high at 50, setting low to
				' 50 pushes high to 51. That assignment re-enters this handler through the high
				' box's ValueChanged, which moves the high bar, finds 51 > 50 and stops, so the
				' chain ends after one step.
				If (CtrlValue >= CDbl(NumUpDwn_Cnfg_HLim_Pmp.Value)) Then

					NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(CtrlValue + 1.0#)

				End If

			Case "NumUpDwn_Cnfg_HLim_Pmp"

				TrckBr_Cnfg_HLim_Pmp.Value = CInt(CtrlValue)

				' Mirror rule: with low at 30, setting high to 30 pulls low to 29, and the
				' re-entered low branch sees 29 < 30 and stops.
				If (CtrlValue <= CDbl(NumUpDwn_Cnfg_LLim_Pmp.Value)) Then

					NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(CtrlValue - 1.0#)

				End If

		End Select

	End Sub

	Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HLim_Pmp.Scroll, TrckBr_Cnfg_LLim_Pmp.Scroll

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As TrackBar = CType(sender, TrackBar)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "TrckBr_Cnfg_LLim_Pmp"

				' Only the box is written here; its ValueChanged then applies the ordering rule
				' and moves the other limit and its bar when needed.
				NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(CtrlValue)

			Case "TrckBr_Cnfg_HLim_Pmp"

				NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(CtrlValue)

		End Select

	End Sub

#End Region 'Pump Limits

#Region "Combustible Limits"

	Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged

		If AllEvntEnb = True Then

			' Whole-number tank volume, copied unscaled.
			TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_Vlm_Tnk.Value = CDec(TrckBr_Cnfg_Vlm_Tnk.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

		If AllEvntEnb = True Then

			' Consumption is kept in tenths on the bar: 2.5 in the box becomes 25, and the Scroll
			' handler divides 25 by 10D to return 2.5.
			TrckBr_Cnfg_Hrly_Cnsmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10D)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10D

		End If

	End Sub

#End Region 'Combustible Limits

#Region "Cooler On/Off Hysteresis"

	Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As NumericUpDown = CType(sender, NumericUpDown)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "NumUpDwn_Cnfg_TOn_Colr"

				TrckBr_Cnfg_TOn_Colr.Value = CInt(CtrlValue)

				' Keeps TOn strictly above TOf: with off at 25, setting on to 25 drops off to 24,
				' and the re-entered off branch sees 24 < 25 and stops.
				If (CtrlValue <= CDbl(NumUpDwn_Cnfg_TOf_Colr.Value)) Then

					NumUpDwn_Cnfg_TOf_Colr.Value = CDec(CtrlValue - 1.0#)

				End If

			Case "NumUpDwn_Cnfg_TOf_Colr"

				TrckBr_Cnfg_TOf_Colr.Value = CInt(CtrlValue)

				' Setting off to 30 while on is 28 raises on to 31; the re-entered on branch sees
				' 31 > 30 and makes no further change.
				If (CtrlValue >= CDbl(NumUpDwn_Cnfg_TOn_Colr.Value)) Then

					NumUpDwn_Cnfg_TOn_Colr.Value = CDec(CtrlValue + 1.0#)

				End If

		End Select

	End Sub

	Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As TrackBar = CType(sender, TrackBar)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "TrckBr_Cnfg_TOn_Colr"

				' Writing the box lets its ValueChanged enforce the on/off ordering, so the scroll
				' path keeps the same rule as typing.
				NumUpDwn_Cnfg_TOn_Colr.Value = CDec(CtrlValue)

			Case "TrckBr_Cnfg_TOf_Colr"

				NumUpDwn_Cnfg_TOf_Colr.Value = CDec(CtrlValue)

		End Select

	End Sub

#End Region 'Cooler On/Off Hysteresis

#Region "Heater On/Off Hysteresis"

	Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As NumericUpDown = CType(sender, NumericUpDown)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "NumUpDwn_Cnfg_TOn_Htr"

				TrckBr_Cnfg_TOn_Htr.Value = CInt(CtrlValue)

				' The heater order is the reverse of the cooler's: TOn is kept strictly below TOf,
				' so with off at 20, setting on to 20 pushes off to 21.
				If (CtrlValue >= CDbl(NumUpDwn_Cnfg_TOf_Htr.Value)) Then

					NumUpDwn_Cnfg_TOf_Htr.Value = CDec(CtrlValue + 1.0#)

				End If

			Case "NumUpDwn_Cnfg_TOf_Htr"

				TrckBr_Cnfg_TOf_Htr.Value = CInt(CtrlValue)

				' With on at 18, setting off to 18 pulls on to 17; the re-entered on branch sees
				' 17 < 18 and stops.
				If (CtrlValue <= CDbl(NumUpDwn_Cnfg_TOn_Htr.Value)) Then

					NumUpDwn_Cnfg_TOn_Htr.Value = CDec(CtrlValue - 1.0#)

				End If

		End Select

	End Sub

	Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As TrackBar = CType(sender, TrackBar)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "TrckBr_Cnfg_TOn_Htr"

				' Scroll writes only the box; the ordering between the two heater values is
				' applied by the ValueChanged handler above.
				NumUpDwn_Cnfg_TOn_Htr.Value = CDec(CtrlValue)

			Case "TrckBr_Cnfg_TOf_Htr"

				NumUpDwn_Cnfg_TOf_Htr.Value = CDec(CtrlValue)

		End Select

	End Sub

#End Region 'Heater On/Off Hysteresis

#Region "ColFnOvrRn_Tmr"

	Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)

			'Both Timer set to same Value
			NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value

		End If

	End Sub

	Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CDec(TrckBr_Cnfg_OvrRnTmr_Fan.Value)

			'Both Timer set to same Value
			NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CDec(TrckBr_Cnfg_OvrRnTmr_Fan.Value)

		End If

	End Sub

#End Region 'ColFnOvrRn_Tmr

#Region "Cooler Fan On/Off Hysteresis"

	Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As NumericUpDown = CType(sender, NumericUpDown)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "NumUpDwn_Cnfg_FnTOn_Cnpy"

				TrckBr_Cnfg_FnTOn_Cnpy.Value = CInt(CtrlValue)

				' Same ordering as the cooler: TOn stays strictly above TOf, so with off at 30,
				' setting on to 28 drops off to 27.
				If (CtrlValue <= CDbl(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)) Then

					NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(CtrlValue - 1.0#)

				End If

			Case "NumUpDwn_Cnfg_FnTOf_Cnpy"

				TrckBr_Cnfg_FnTOf_Cnpy.Value = CInt(CtrlValue)

				' Setting off to 32 while on is 32 raises on to 33, and the re-entered on branch
				' sees 33 > 32 and stops.
				If (CtrlValue >= CDbl(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)) Then

					NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(CtrlValue + 1.0#)

				End If

		End Select

	End Sub

	Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As TrackBar = CType(sender, TrackBar)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "TrckBr_Cnfg_FnTOn_Cnpy"

				NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(CtrlValue)

			Case "TrckBr_Cnfg_FnTOf_Cnpy"

				NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(CtrlValue)

		End Select

	End Sub

#End Region 'Cooler Fan On/Off Hysteresis

#Region "Cabinet Fan On/Off Hysteresis"

	Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As NumericUpDown = CType(sender, NumericUpDown)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name
			Case "NumUpDwn_Cnfg_FnTOn_Amb"
				TrckBr_Cnfg_FnTOn_Amb.Value = CInt(CtrlValue)
				' The ambient pair follows the same order: with off at 40, setting on to 35 lowers
				' off to 34.
				If (CtrlValue <= CDbl(NumUpDwn_Cnfg_FnTOf_Amb.Value)) Then
					NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(CtrlValue - 1.0#)
				End If
			Case "NumUpDwn_Cnfg_FnTOf_Amb"
				TrckBr_Cnfg_FnTOf_Amb.Value = CInt(CtrlValue)
				' Setting off to 36 while on is 35 raises on to 37.
				If (CtrlValue >= CDbl(NumUpDwn_Cnfg_FnTOn_Amb.Value)) Then
					NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(CtrlValue + 1.0#)
				End If
		End Select

	End Sub

	Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll

		If AllEvntEnb = False Then Exit Sub

		Dim Ctrl As TrackBar = CType(sender, TrackBar)
		Dim CtrlValue As Double = CDbl(Ctrl.Value)

		Select Case Ctrl.Name

			Case "TrckBr_Cnfg_FnTOn_Amb"

				' Only the box is set; its ValueChanged moves the partner value when the order
				' would break.
				NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(CtrlValue)

			Case "TrckBr_Cnfg_FnTOf_Amb"

				NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(CtrlValue)

		End Select

	End Sub

#End Region 'Cabinet Fan On/Off Hysteresis

#Region "Service Time"

	Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged

		If AllEvntEnb = True Then

			' Hours and minutes of each service interval are separate whole-number pairs, and no
			' carry between minutes and hours is made in this code.
			TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_HrTSrvc1.Value = CDec(TrckBr_Cnfg_HrTSrvc1.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_MtTSrvc1.Value = CDec(TrckBr_Cnfg_MtTSrvc1.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged

		If AllEvntEnb = True Then

			' Second interval, same unscaled hours pairing as the first.
			TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_HrTSrvc2.Value = CDec(TrckBr_Cnfg_HrTSrvc2.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_MtTSrvc2.Value = CDec(TrckBr_Cnfg_MtTSrvc2.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged

		If AllEvntEnb = True Then

			' Third interval, same unscaled hours pairing as the first two.
			TrckBr_Cnfg_HrTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc3.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_HrTSrvc3.Value = CDec(TrckBr_Cnfg_HrTSrvc3.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_MtTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc3.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_MtTSrvc3.Value = CDec(TrckBr_Cnfg_MtTSrvc3.Value)

		End If

	End Sub

#End Region 'Service Time

#Region "Speed Adjust J1939"

	Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged

		If AllEvntEnb = True Then

			' Speed adjustment is held in tenths on the bar: 1.5 becomes 15, and the Scroll
			' handler divides by 10D to return 1.5.
			TrckBr_Cnfg_SpdAdj_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10D)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10D

		End If

	End Sub

#End Region 'Speed Adjust J1939

#Region "High Air Temperatur J1939"

	Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged

		If AllEvntEnb = True Then

			' Warning and shutdown values are independent pairs here; no ordering between them is
			' enforced in this code.
			TrckBr_Cnfg_HAirWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirWrn_J1939.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_HAirWrn_J1939.Value = CDec(TrckBr_Cnfg_HAirWrn_J1939.Value)

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_HAirShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirShd_J1939.Value)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_HAirShd_J1939.Value = CDec(TrckBr_Cnfg_HAirShd_J1939.Value)

		End If

	End Sub

#End Region 'High Air Temperatur J1939

#Region "Low CCP J1939"

	Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged

		If AllEvntEnb = True Then

			' Low warning in tenths: 1.2 in the box becomes 12 on the bar.
			TrckBr_Cnfg_LColWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10D)

		End If

	End Sub

	Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10D

		End If

	End Sub

	Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged

		If AllEvntEnb = True Then

			' The shutdown bar is TrckBr_Cnfg__LColShd_J1939 with a double underscore while its
			' box has a single one; both Handles clauses depend on these exact names.
			TrckBr_Cnfg__LColShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColShd_J1939.Value * 10D)

		End If

	End Sub

	Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll

		If AllEvntEnb = True Then

			NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10D

		End If

	End Sub

#End Region 'Low CCP J1939

#Region "Generator Nominal Voltage"

	Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged

		If AllEvntEnb = True Then

			' Nominal voltage is held in tenths on the bar: 230.0 becomes 2300.
			TrckBr_Cnfg_GnNomVlt1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt1.Value * 10D)
			' Derives the phase-to-phase box as this value times CoefPhNTPhPh, computed in Double
			' and converted back to Decimal; the assignment throws if the product lies outside
			' that box's range.
			NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(CDbl(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh)
			' The generator and mains voltage label setters and RfrshDisplydVal run after both
			' boxes hold the new values.
			Call GensVoltLimLblSet(255)
			Call MainsVoltLimLblSet(255)
			RfrshDisplydVal()

		End If

	End Sub

	Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll

		If AllEvntEnb = True Then

			' The assignment runs the ValueChanged handler above, which already updates the
			' phase-to-phase box, the labels and the display, so the three calls here repeat that
			' work.
			NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10D
			Call GensVoltLimLblSet(255)
			Call MainsVoltLimLblSet(255)
			RfrshDisplydVal()

		End If

	End Sub

	''' <summary>
	''' Without a Handles clause this method runs only when attached with AddHandler or called
	''' directly.
	''' </summary>
	Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As EventArgs)

		If AllEvntEnb = True Then

			TrckBr_Cnfg_GnNomVltPhPh1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10D)

			' connecting to control of another page
			' automatic adjust of other control
			Dim PhPh As Decimal = (NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D)
			' Clamped to GnNomVlt1's Minimum and Maximum because assigning a NumericUpDown a Value
			' outside its range throws ArgumentOutOfRangeException.
			If PhPh < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then PhPh = NumUpDwn_Cnfg_GnNomVlt1.Minimum
			If PhPh > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then PhPh = NumUpDwn_Cnfg_GnNomVlt1.Maximum
			' When the number differs, this raises GnNomVlt1's ValueChanged, which moves its bar,
			' rewrites the phase-to-phase box from CoefPhNTPhPh and refreshes the voltage labels
			' and display.
			NumUpDwn_Cnfg_GnNomVlt1.Value = PhPh

		End If

	End Sub

	Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As EventArgs)

		If AllEvntEnb = True Then

			' Phase-to-phase bar in tenths: 4000 returns 400.0 to the box.
			NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10D

		End If

	End Sub

#End Region 'Generator Nominal Voltage

#Region "Generator Nominal Frequency"

	Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged

		If AllEvntEnb = True Then

			' Frequency is held in tenths: 50.0 becomes 500; unlike the voltage pairs, only the
			' frequency label setters run and the display is not refreshed here.
			TrckBr_Cnfg_GnNomFrq1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq1.Value * 10D)
			Call GensFrqLimLblSet(255)
			Call MainsFrqLimLblSet(255)

		End If

	End Sub

	Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll

		If AllEvntEnb = True Then

			' The assignment already runs the ValueChanged handler above, so on a scroll both
			' frequency label setters run twice.
			NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10D
			Call GensFrqLimLblSet(255)
			Call MainsFrqLimLblSet(255)

		End If

	End Sub

#End Region 'Generator Nominal Frequency

#Region "Generator Nominal Voltage Set 2"

	Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged

		If AllEvntEnb = True Then

			TrckBr_Cnfg_GnNomVlt2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt2.Value * 10D)
			' Set 2 writes its own phase-to-phase box, NumUpDwn_Cnfg_GnNomVltPhPh2, using the same
			' CoefPhNTPhPh factor as set 1.
			NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(CDbl(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
			Call GensVoltLimLblSet(255)
			Call MainsVoltLimLblSet(255)
			RfrshDisplydVal()

		End If

	End Sub

	Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll

		If AllEvntEnb = True Then

			' As with set 1, the chained ValueChanged already runs the label setters and refresh,
			' which then run again here.
			NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10D
			Call GensVoltLimLblSet(255)
			Call MainsVoltLimLblSet(255)
			RfrshDisplydVal()

		End If

	End Sub

#End Region 'Generator Nominal Voltage Set 2

#End Region 'Methods

End Class
End Namespace
