' Configuration-screen handlers that keep each numeric up-down box and its track bar showing the
' same setting, in both directions. Every handler does nothing unless AllEvntEnb is set, so code
' that loads settings can clear it and write the controls without the pairs rewriting each other.
' Settings held in tenths sit on the track bar as ten times the box value, because a track bar
' holds only integers. Some handlers also copy the value into a second up-down box, and paired
' limits push their partner one step away to keep a fixed order. Setting NumericUpDown.Value in
' code raises ValueChanged, but setting TrackBar.Value in code does not raise Scroll, so a scroll
' returns once to its bar and then stops.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.IO.Ports
Imports D9001D.MBVariable


Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "  --------Configuration--------"

#Region " Low Voltage Warning "

    ''' <summary>
    ''' One handler serves the four battery limit bars, which all store tenths of a volt. Each bar's
    ''' value is divided by ten and written to the up-down box with the matching name.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WrnLVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll

        ' When the flag is clear, moving a bar leaves its box unchanged, so the two can disagree
        ' until they are loaded again.
        If AllEvntEnb Then

            ' The branch is picked by the sender's Name string. If a control is renamed and its
            ' case is not updated, no case matches and the scroll is silently ignored.
            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                        ' Integer / 10 gives a Double, which is then converted to Decimal. For
                        ' example, a bar at 118 puts 11.8 in the box. The box's Minimum and
                        ' Maximum must cover the bar range divided by ten, or the Value setter
                        ' throws ArgumentOutOfRangeException.
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CType(.Value / 10, Decimal)

                    Case "TrckBr_Cnfg_WrnLVLim_Bat"
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CType(.Value / 10, Decimal)

                    Case "TrckBr_Cnfg_WrnHVLim_Bat"
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CType(.Value / 10, Decimal)

                    Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CType(.Value / 10, Decimal)


                End Select

            End With

        End If

    End Sub

#End Region


#Region " Voltage Fault Timer "

    ''' <summary>
    ''' Keeps the voltage fault timer box, its bar and a second timer box
    ''' (NumUpDwn_Cnfg_BatVltFail_Tmr) all on the same whole number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged

        If AllEvntEnb Then

            ' CType from Decimal to Integer rounds to the nearest even number, so a fractional box
            ' value such as 2.5 would put 2 on the bar.
            TrckBr_Cnfg_VFlTmr_Bat.Value = CType(NumUpDwn_Cnfg_VFlTmr_Bat.Value, Integer)
            ' Copies the value straight across, with no scaling. The second box's range must
            ' accept every value this box can hold.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value

        End If

    End Sub

    ''' <summary>
    ''' The bar value goes to both boxes. Writing the first box raises its ValueChanged, which sets
    ''' the bar to the value it already has and writes the second box again, so no loop forms.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value

        End If

    End Sub

#End Region


#Region " Voltage Fault "

    ''' <summary>
    ''' Shared by the charge-fault shutdown and warning boxes, stored in tenths. It keeps the
    ''' shutdown level at least 0.1 below the warning level.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                ' The value is read once as a Double, and all comparisons in the cases below are
                ' done in Double.
                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"

                        ' Tenths to bar units, for example 12.3 becomes 123. The Integer
                        ' conversion rounds away the small Double error in the multiply.
                        TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CType(nam1_NumVal * 10, Integer)
                        ' Example: shutdown raised to 12.0 while warning is 11.8, so warning
                        ' becomes 12.1. That change re-enters this handler in the warning case,
                        ' which moves the warning bar to 121. Its check, 12.1 <= 12.0, is false,
                        ' so the chain ends there.
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_VFlWrn_Chrg.Value, Double) Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CType(nam1_NumVal + 0.1, Decimal)

                    Case "NumUpDwn_Cnfg_VFlWrn_Chrg"

                        TrckBr_Cnfg_VFlWrn_Chrg.Value = CType(nam1_NumVal * 10, Integer)
                        ' The mirror rule: lowering the warning level to or below shutdown drags
                        ' shutdown to 0.1 under it. That re-enters the shutdown case once and
                        ' stops.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value, Double) Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CType(nam1_NumVal - 0.1, Decimal)

                End Select

            End With

        End If

    End Sub

    ''' <summary>
    ''' The bar only writes its box. The ordering rule between shutdown and warning is then enforced
    ''' by the box handler above when ValueChanged fires.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, TrckBr_Cnfg_VFlWrn_Chrg.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                        ' A bar at 125 gives 12.5 in the box.
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CType(.Value / 10, Decimal)

                    Case "TrckBr_Cnfg_VFlWrn_Chrg"
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CType(.Value / 10, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Voltage Fault Delay "

    ''' <summary>
    ''' Plain one-to-one pair with no scaling. The delay is held as whole units on both controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_VFlDly_Chrg.Value = CType(NumUpDwn_Cnfg_VFlDly_Chrg.Value, Integer)

    End Sub

    ''' <summary>
    ''' Assigning the Integer to the Decimal Value relies on implicit widening, which Option Strict
    ''' Off permits.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value

    End Sub

#End Region


#Region " Crank Attempt Limit"

    ''' <summary>
    ''' Syncs the crank attempt count with its bar. This is the only pair here that calls
    ''' RfrshDisplydVal after the update.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_Vlt_CrnkCt.Value = CType(NumUpDwn_Cnfg_Vlt_CrnkCt.Value, Integer)

            ' RfrshDisplydVal runs after the bar is set, so it sees the box and bar already in
            ' agreement.
            RfrshDisplydVal()

        End If

    End Sub

    ''' <summary>
    ''' When a scroll changes the box, ValueChanged fires. Because the flag is still set,
    ''' RfrshDisplydVal runs twice for one scroll: once from that handler and once here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value

            RfrshDisplydVal()

        End If

    End Sub

#End Region


#Region " Crank Attempt Limit Frequency"

    ''' <summary>
    ''' Unscaled pair for the crank attempt frequency.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_Frq_CrnkCt.Value = CType(NumUpDwn_Cnfg_Frq_CrnkCt.Value, Integer)

    End Sub

    ''' <summary>
    ''' The explicit Decimal conversion here has the same effect as the implicit widening used by
    ''' other handlers.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_Frq_CrnkCt.Value = CType(TrckBr_Cnfg_Frq_CrnkCt.Value, Decimal)

    End Sub

#End Region


#Region " Crank Attempt Limit RPM"

    ''' <summary>
    ''' Unscaled pair. The box and bar share the RPM range directly, so the bar's Maximum must be at
    ''' least the box's Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_Rpm_CrnkCt.Value = CType(NumUpDwn_Cnfg_Rpm_CrnkCt.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_Rpm_CrnkCt.Value = CType(TrckBr_Cnfg_Rpm_CrnkCt.Value, Decimal)

    End Sub

#End Region


#Region " Crank Attempt Voltage"

    ''' <summary>
    ''' Crank attempt voltage is held in tenths, with the bar storing ten times the box value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged

        ' Example: 24.5 in the box puts 245 on the bar.
        If AllEvntEnb Then TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = CType(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll

        ' Dividing after converting keeps the result in Decimal, so 245 gives exactly 24.5 with no
        ' Double rounding.
        If AllEvntEnb Then NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CType(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value, Decimal) / 10

    End Sub

#End Region


#Region " Crank Time"

    ''' <summary>
    ''' Crank time is kept in three places: this box, its bar, and NumUpDwn_Cnfg_Crnk_Tmr, all
    ''' unscaled.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_Tmr_Crnk.Value = CType(NumUpDwn_Cnfg_Tmr_Crnk.Value, Integer)
            ' Writing the second box raises its ValueChanged only when the value actually differs.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value

        End If

    End Sub

    ''' <summary>
    ''' Both boxes are written from the bar value. The second write repeats what the first box's
    ''' ValueChanged has already copied across.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_Tmr_Crnk.Value = CType(TrckBr_Cnfg_Tmr_Crnk.Value, Decimal)
            NumUpDwn_Cnfg_Crnk_Tmr.Value = CType(TrckBr_Cnfg_Tmr_Crnk.Value, Decimal)

        End If

    End Sub

#End Region


#Region " Rest Time"

    ''' <summary>
    ''' Rest time between crank attempts is mirrored into NumUpDwn_Cnfg_WtSqCrnk_Tmr as well as its
    ''' own bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_RestTmr_Crnk.Value = CType(NumUpDwn_Cnfg_RestTmr_Crnk.Value, Integer)
            ' The copy has no scaling, so both boxes must accept the same range.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_RestTmr_Crnk.Value = CType(TrckBr_Cnfg_RestTmr_Crnk.Value, Decimal)
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CType(TrckBr_Cnfg_RestTmr_Crnk.Value, Decimal)

        End If

    End Sub

#End Region


#Region " Delay Oil Pressure during Crank"

    ''' <summary>
    ''' Unscaled pair for the oil pressure delay during cranking.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = CType(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = CType(TrckBr_Cnfg_DlyOilPrs_CrnkC.Value, Decimal)

    End Sub

#End Region


#Region " Pump Upper and Lower Limit"

    ''' <summary>
    ''' Shared by the pump low and high limit boxes, stored as whole units. It keeps low at least 1
    ''' below high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_LLim_Pmp"

                        TrckBr_Cnfg_LLim_Pmp.Value = CType(nam1_NumVal, Integer)
                        ' Example: low set to 80 while high is 75, so high becomes 81. That change
                        ' re-enters the high case, moves the high bar to 81, and stops because 81
                        ' <= 80 is false.
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_HLim_Pmp.Value, Double) Then NumUpDwn_Cnfg_HLim_Pmp.Value = CType(nam1_NumVal + 1, Decimal)

                    Case "NumUpDwn_Cnfg_HLim_Pmp"

                        TrckBr_Cnfg_HLim_Pmp.Value = CType(nam1_NumVal, Integer)
                        ' Lowering high to or below low drags low to one under it. If high is
                        ' already at the box minimum, the result is below low's range and the
                        ' setter throws.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_LLim_Pmp.Value, Double) Then NumUpDwn_Cnfg_LLim_Pmp.Value = CType(nam1_NumVal - 1, Decimal)

                End Select

            End With

        End If

    End Sub

    ''' <summary>
    ''' Unscaled dispatch by bar name. The ordering rule is applied afterwards by the box handler
    ''' when each box's ValueChanged fires.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_LLim_Pmp"
                        NumUpDwn_Cnfg_LLim_Pmp.Value = CType(.Value, Decimal)

                    Case "TrckBr_Cnfg_HLim_Pmp"
                        NumUpDwn_Cnfg_HLim_Pmp.Value = CType(.Value, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Factory Tank Volume "

    ''' <summary>
    ''' Tank volume pair, unscaled, whole units on both controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_Vlm_Tnk.Value = CType(NumUpDwn_Cnfg_Vlm_Tnk.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_Vlm_Tnk.Value = CType(TrckBr_Cnfg_Vlm_Tnk.Value, Decimal)

    End Sub

#End Region

#Region " Hourly Consumption "

    ''' <summary>
    ''' Hourly consumption is held in tenths on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

        ' Example: 3.7 in the box puts 37 on the bar.
        If AllEvntEnb Then TrckBr_Cnfg_Hrly_Cnsmp.Value = CType(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

        ' A bar at 37 gives 3.7 in the box, computed in Decimal.
        If AllEvntEnb Then NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CType(TrckBr_Cnfg_Hrly_Cnsmp.Value, Decimal) / 10

    End Sub

#End Region


#Region " Coolant Heater On and Off"

    ''' <summary>
    ''' Coolant heater thresholds, with the order opposite to the pump limits. The on value is kept
    ''' at least 1 above the off value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_TOn_Colr"

                        TrckBr_Cnfg_TOn_Colr.Value = CType(nam1_NumVal, Integer)
                        ' Example: on lowered to 40 while off is 42, so off becomes 39. That
                        ' re-enters the off case, moves the off bar to 39, and stops because 39 >=
                        ' 40 is false.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_TOf_Colr.Value, Double) Then NumUpDwn_Cnfg_TOf_Colr.Value = CType(nam1_NumVal - 1, Decimal)

                    Case "NumUpDwn_Cnfg_TOf_Colr"

                        TrckBr_Cnfg_TOf_Colr.Value = CType(nam1_NumVal, Integer)
                        ' Raising off to or above on pushes on to one over it, which keeps the
                        ' same order.
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_TOn_Colr.Value, Double) Then NumUpDwn_Cnfg_TOn_Colr.Value = CType(nam1_NumVal + 1, Decimal)

                End Select

            End With

        End If

    End Sub

    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_TOn_Colr"
                        NumUpDwn_Cnfg_TOn_Colr.Value = CType(.Value, Decimal)

                    Case "TrckBr_Cnfg_TOf_Colr"
                        NumUpDwn_Cnfg_TOf_Colr.Value = CType(.Value, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Heater On and Off"


    ''' <summary>
    ''' Heater thresholds keep the opposite order to the coolant pair above: on must stay at least 1
    ''' below off.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_TOn_Htr"

                        TrckBr_Cnfg_TOn_Htr.Value = CType(nam1_NumVal, Integer)
                        ' Example: on raised to 20 while off is 18, so off becomes 21. That
                        ' re-enters the off case, sets its bar to 21, and stops because 21 <= 20
                        ' is false.
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_TOf_Htr.Value, Double) Then NumUpDwn_Cnfg_TOf_Htr.Value = CType(nam1_NumVal + 1, Decimal)

                    Case "NumUpDwn_Cnfg_TOf_Htr"

                        TrckBr_Cnfg_TOf_Htr.Value = CType(nam1_NumVal, Integer)
                        ' Lowering off to or below on drags on to one under it.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_TOn_Htr.Value, Double) Then NumUpDwn_Cnfg_TOn_Htr.Value = CType(nam1_NumVal - 1, Decimal)

                End Select

            End With

        End If

    End Sub

    ''' <summary>
    ''' The bar only updates its own box. The heater on/off ordering is enforced when that box's
    ''' ValueChanged runs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_TOn_Htr"
                        NumUpDwn_Cnfg_TOn_Htr.Value = CType(.Value, Decimal)

                    Case "TrckBr_Cnfg_TOf_Htr"
                        NumUpDwn_Cnfg_TOf_Htr.Value = CType(.Value, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Override Runon Timer for Fan"

    ''' <summary>
    ''' Fan run-on timer is also mirrored into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_OvrRnTmr_Fan.Value = CType(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value, Integer)
            ' Because the copy is unscaled, the second box's range must include every value this
            ' box allows.
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CType(TrckBr_Cnfg_OvrRnTmr_Fan.Value, Decimal)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CType(TrckBr_Cnfg_OvrRnTmr_Fan.Value, Decimal)

        End If

    End Sub

#End Region


#Region " Fan On and Off Temperature for Cooling Box"

    ''' <summary>
    ''' Canopy fan thresholds follow the coolant pattern: on is kept at least 1 above off.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_FnTOn_Cnpy"

                        TrckBr_Cnfg_FnTOn_Cnpy.Value = CType(nam1_NumVal, Integer)
                        ' Example: on lowered to 30 while off is 30, so off becomes 29. The
                        ' re-entered off case sees 29 >= 30 as false and stops.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_FnTOf_Cnpy.Value, Double) Then NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CType(nam1_NumVal - 1, Decimal)

                    Case "NumUpDwn_Cnfg_FnTOf_Cnpy"

                        TrckBr_Cnfg_FnTOf_Cnpy.Value = CType(nam1_NumVal, Integer)
                        ' Raising off to or above on lifts on to one over it.
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_FnTOn_Cnpy.Value, Double) Then NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CType(nam1_NumVal + 1, Decimal)

                End Select

            End With

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_FnTOn_Cnpy"
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CType(.Value, Decimal)

                    Case "TrckBr_Cnfg_FnTOf_Cnpy"
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CType(.Value, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Fan On and Off Temperature for Ambient"

    ''' <summary>
    ''' Ambient fan thresholds use the same rule as the canopy pair: on stays at least 1 above off.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged

        If AllEvntEnb Then

            With CType(sender, NumericUpDown)

                Dim nam1_NumVal As Double = CType(.Value, Double)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_FnTOn_Amb"

                        TrckBr_Cnfg_FnTOn_Amb.Value = CType(nam1_NumVal, Integer)
                        ' Example: on set to 25 with off at 27, so off becomes 24. The follow-up
                        ' check, 24 >= 25, is false, so the change chain ends there.
                        If nam1_NumVal <= CType(NumUpDwn_Cnfg_FnTOf_Amb.Value, Double) Then NumUpDwn_Cnfg_FnTOf_Amb.Value = CType(nam1_NumVal - 1, Decimal)

                    Case "NumUpDwn_Cnfg_FnTOf_Amb"

                        TrckBr_Cnfg_FnTOf_Amb.Value = CType(nam1_NumVal, Integer)
                        If nam1_NumVal >= CType(NumUpDwn_Cnfg_FnTOn_Amb.Value, Double) Then NumUpDwn_Cnfg_FnTOn_Amb.Value = CType(nam1_NumVal + 1, Decimal)

                End Select

            End With

        End If

    End Sub

    ''' <summary>
    ''' Unscaled dispatch. The ordering is left to the box handler that runs on ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll

        If AllEvntEnb Then

            With CType(sender, TrackBar)
                Select Case .Name
                    Case "TrckBr_Cnfg_FnTOn_Amb"
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = CType(.Value, Decimal)

                    Case "TrckBr_Cnfg_FnTOf_Amb"
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = CType(.Value, Decimal)

                End Select

            End With

        End If

    End Sub

#End Region


#Region " Maintenance Time "

#Region " 1st Maintenance Time "

    ''' <summary>
    ''' The three maintenance hour and day pairs below all follow one pattern: unscaled, whole
    ''' units, with no link between them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc1.Value = CType(NumUpDwn_Cnfg_HrTSrvc1.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll

        ' Converting to Integer before assigning to the Decimal Value adds nothing, since the bar
        ' value is already an Integer.
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc1.Value = CType(TrckBr_Cnfg_HrTSrvc1.Value, Integer)

    End Sub

#End Region


#Region " 1st Maintenance Day "

    ''' <summary>
    ''' Day counterpart to the first hour setting. It has its own independent range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc1.Value = CType(NumUpDwn_Cnfg_MtTSrvc1.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc1.Value = CType(TrckBr_Cnfg_MtTSrvc1.Value, Integer)

    End Sub

#End Region


#Region " 2nd Maintenance Hour "

    ''' <summary>
    ''' Second maintenance hour pair, with the same one-to-one sync.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc2.Value = CType(NumUpDwn_Cnfg_HrTSrvc2.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc2.Value = CType(TrckBr_Cnfg_HrTSrvc2.Value, Integer)

    End Sub

#End Region


#Region " 2nd Maintenance Day "

    ''' <summary>
    ''' Second maintenance day pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc2.Value = CType(NumUpDwn_Cnfg_MtTSrvc2.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc2.Value = CType(TrckBr_Cnfg_MtTSrvc2.Value, Integer)

    End Sub

#End Region


#Region " 3rd Maintenance Hour "

    ''' <summary>
    ''' Third maintenance hour pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc3.Value = CType(NumUpDwn_Cnfg_HrTSrvc3.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc3.Value = CType(TrckBr_Cnfg_HrTSrvc3.Value, Integer)

    End Sub

#End Region


#Region " 3rd Maintenance Day "

    ''' <summary>
    ''' Third maintenance day pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc3.Value = CType(NumUpDwn_Cnfg_MtTSrvc3.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc3.Value = CType(TrckBr_Cnfg_MtTSrvc3.Value, Integer)

    End Sub

#End Region

#End Region


#Region " Speed Adjust "

    ''' <summary>
    ''' Speed adjustment is held in tenths on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged

        ' Example: 1.5 in the box gives 15 on the bar. If the box allows negative values, the
        ' bar's Minimum must also reach ten times that.
        If AllEvntEnb Then TrckBr_Cnfg_SpdAdj_J1939.Value = CType(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll

        ' A bar at 15 gives 1.5, divided in Decimal.
        If AllEvntEnb Then NumUpDwn_Cnfg_SpdAdj_J1939.Value = CType(TrckBr_Cnfg_SpdAdj_J1939.Value, Decimal) / 10

    End Sub

#End Region


#Region " Horn Air Warning Delay Time "

    ''' <summary>
    ''' Unscaled pair for the air warning delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_HAirWrn_J1939.Value = CType(NumUpDwn_Cnfg_HAirWrn_J1939.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_HAirWrn_J1939.Value = CType(TrckBr_Cnfg_HAirWrn_J1939.Value, Decimal)

    End Sub

#End Region


#Region " Horn Air Shutdown Delay Time "

    ''' <summary>
    ''' Unscaled pair for the air shutdown delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged

        If AllEvntEnb Then TrckBr_Cnfg_HAirShd_J1939.Value = CType(NumUpDwn_Cnfg_HAirShd_J1939.Value, Integer)

    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll

        If AllEvntEnb Then NumUpDwn_Cnfg_HAirShd_J1939.Value = CType(TrckBr_Cnfg_HAirShd_J1939.Value, Decimal)

    End Sub

#End Region


#Region " Low Coolant Warning Level "

    ''' <summary>
    ''' Low coolant warning level is held in tenths on its bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged

        ' Example: 2.5 in the box sets the bar to 25.
        If AllEvntEnb Then TrckBr_Cnfg_LColWrn_J1939.Value = CType(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10, Integer)

    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll

        ' A bar at 25 gives 2.5 in the box.
        If AllEvntEnb Then NumUpDwn_Cnfg_LColWrn_J1939.Value = CType(TrckBr_Cnfg_LColWrn_J1939.Value, Decimal) / 10

    End Sub

#End Region


#Region " Low Coolant Shutdown Level "

    ''' <summary>
    ''' Shutdown level uses the same tenths scaling. It writes to the bar whose name has a doubled
    ''' underscore, TrckBr_Cnfg__LColShd_J1939.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged

        ' Example: 1.2 in the box puts 12 on that bar.
        If AllEvntEnb Then TrckBr_Cnfg__LColShd_J1939.Value = CType(NumUpDwn_Cnfg_LColShd_J1939.Value * 10, Integer)

    End Sub

#End Region

#End Region


End Class
End Namespace
