' These handlers keep the configuration form's paired editing controls in step and save the
' user-page parameter choices. Every handler first checks MBVariable.AllEvntEnb, and while that
' flag is False none of them act. User-page combo boxes copy their index into UsrPgPrmIxBuf, into
' a matching My.Settings entry and into SetUsrPgSdwLblIx. Weekly schedule buttons tick or clear 24
' entries in one day's checked list. Numeric up-downs and track bars mirror each other, with
' tenth-unit values scaled by 10 on the track bar, and low/high limits are pushed apart so their
' order holds. Choosing a J1939 engine brand refills the ECU type list.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combo box PrmN writes slot N-1 of UsrPgPrmIxBuf and setting UsrPgPrmIxN. Prm3 therefore uses
    ''' slot 2. SelectedIndex is -1 when the box has no selection, and that value is stored
    ''' unchanged.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            ' The buffer is written first, and the setting and the label index both read it back,
            ' so all three hold the same index.
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            ' The first argument is the slot number, not the combo box number. It must match the
            ' buffer slot used on the line above.
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Prm3, shifted one slot: Prm4 uses slot 3 and UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    ''' <summary>
    ''' Prm8 maps to slot 7. Adding another combo box means keeping the slot, setting name and label
    ''' index in step by hand.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' Prm12 uses slot 11, the highest slot any handler here touches.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' The All On buttons for each day tick entries 0 through 23 of that day's checked list. The
    ''' list must hold at least 24 items, or SetItemChecked throws ArgumentOutOfRangeException part
    ''' way through the loop.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If MBVariable.AllEvntEnb Then
            ' The bounds are inclusive, so the loop covers 24 entries, from 0 to 23.
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(indx, True)
            Next
        End If

    End Sub

    ''' <summary>
    ''' All Off clears the same 24 entries that All On ticks. Items past index 23 are left as they
    ''' are.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Tuesday's pair follows Monday's exactly, acting only on ChckdLBx_Cnfg_WklySch_Tue.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Friday buttons act only on the Friday list. No button here changes more than one day.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(indx, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(indx, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sunday All Off is the last of fourteen day handlers, two per weekday list.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If MBVariable.AllEvntEnb Then
            For indx As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(indx, False)
            Next
        End If
    End Sub



    ''' <summary>
    ''' There is no Handles clause, so this runs only for controls that subscribe it at run time. It
    ''' branches on the sender's Name, so a control whose name matches neither case falls through
    ''' and nothing happens.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As Object, e As EventArgs)
        If MBVariable.AllEvntEnb Then
            Dim numerpick As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim pickervalue As Double = Convert.ToDouble(numerpick.Value)
            Dim pickername As String = numerpick.Name

            Select Case pickername
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' The track bar holds the limit in tenths as an integer: 235.5 becomes 2355.
                    ' Setting TrackBar.Value outside its Minimum..Maximum throws, so the track bar
                    ' range must be ten times the up-down range.
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(pickervalue * 10)
                    ' If the low limit reaches or passes the high limit, the high limit is pushed
                    ' to low plus 0.1. For example, low 250.0 with high 249.5 moves high to 250.1.
                    ' That assignment raises the high up-down's ValueChanged. When this handler is
                    ' wired to it, the high case then finds 250.1 > 250.0 and leaves the low limit
                    ' alone.
                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = CDec(pickervalue + 0.1)
                    End If

                    ' A change to the low limit refreshes label 0 and also label 2. The
                    ' voltage-drop handlers also refresh label 2, so label 2 depends on both
                    ' values.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(pickervalue * 10)

                    ' This mirrors the low case: a high limit at or below the low limit pulls the
                    ' low limit down to high minus 0.1.
                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = CDec(pickervalue - 0.1)
                    End If

                    ' Only label 1 is refreshed here. Label 2 does not follow changes to the high
                    ' limit.
                    MainsVoltLimLblSet(1)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' TrackBar.Scroll is raised by mouse and keyboard moves, not by code that sets Value. So the
    ''' up-down handlers above can write to the track bars without looping back into this method.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As Object, e As EventArgs)
        If MBVariable.AllEvntEnb Then
            Dim trackerbar As TrackBar = DirectCast(sender, TrackBar)
            Dim pickervalue As Double = trackerbar.Value
            Dim pickername As String = trackerbar.Name

            Select Case pickername
                Case "TrckBr_Cnfg_MnLVltLim"
                    ' The tenth scaling is undone here, so 2355 becomes 235.5. No low/high
                    ' separation check runs in this method. Any such check happens only through
                    ' the up-down's ValueChanged, if it is wired.
                    NumUpDwn_Cnfg_MnLVltLim.Value = CDec(pickervalue / 10)
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)


                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = CDec(pickervalue / 10)

                    MainsVoltLimLblSet(1)
            End Select

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If MBVariable.AllEvntEnb Then
            ' The decimal is multiplied by 10D before conversion. Convert.ToInt32 rounds half to
            ' even, so 1.25 becomes 12 rather than 13.
            TrckBr_Cnfg_MnVltDrp.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltDrp.Value * 10D)
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If MBVariable.AllEvntEnb Then
            ' Dividing as Decimal keeps the tenth exact: 15 becomes 1.5.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10D
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The failure timer uses whole units on both controls. Its value is also copied into
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, so two up-downs show the same number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Both up-downs are set directly. NumericUpDown raises ValueChanged only when its value
    ''' actually changes, so the second assignment keeps the copy in step either way.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Like the mains voltage handler, this has no Handles clause and branches on the sender's
    ''' Name. Frequency limits also use tenths, but each case refreshes only its own label.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As Object, e As EventArgs)
        If MBVariable.AllEvntEnb Then
            Dim numerpick As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim pickervalue As Double = Convert.ToDouble(numerpick.Value)
            Dim pickername As String = numerpick.Name

            Select Case pickername
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CInt(pickervalue * 10)

                    ' For example, low 50.0 with high 49.8 moves high to 50.1, keeping at least
                    ' 0.1 between the two limits.
                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then
                        NumUpDwn_Cnfg_FrqHLim.Value = CDec(pickervalue + 0.1)
                    End If



                    MainsFrqLimLblSet(0)


                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(pickervalue * 10)

                    ' A high limit at or below the low limit pulls the low limit down to high
                    ' minus 0.1, for example 49.0 over 49.0 becomes 48.9.
                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then
                        NumUpDwn_Cnfg_FrqLLim.Value = CDec(pickervalue - 0.1)
                    End If

                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The track bar value is in tenths, so 495 sets the up-down to 49.5. As with voltage, the
    ''' order of the limits is enforced only by the up-down path.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As Object, e As EventArgs)
        If MBVariable.AllEvntEnb Then
            Dim trackerbar As TrackBar = DirectCast(sender, TrackBar)
            Dim pickervalue As Double = trackerbar.Value
            Dim pickername As String = trackerbar.Name

            Select Case pickername
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = CDec(pickervalue / 10)

                    MainsFrqLimLblSet(0)

                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = CDec(pickervalue / 10)

                    MainsFrqLimLblSet(1)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The frequency failure timer uses a 1:1 scale. It is also copied into
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr, matching the voltage failure timer pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_FrqFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FrqFlTmr.Value)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar sets both up-downs, so the copied timer follows a scroll even when the main
    ''' up-down's value is unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The refresh period uses a 1:1 scale. Convert.ToInt32 rounds any fractional up-down value,
    ''' and the track bar range must cover the up-down range or the setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_WebRfrsh.Value = Convert.ToInt32(NumUpDwn_Cnfg_WebRfrsh.Value)
        End If
    End Sub

    ''' <summary>
    ''' An integer track bar value always fits in the up-down unless it falls outside that control's
    ''' Minimum..Maximum.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' This uses the same 1:1 pairing as the web refresh period, with its own up-down and track
    ''' bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_RbwRfrsh.Value = Convert.ToInt32(NumUpDwn_Cnfg_RbwRfrsh.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' The ping period uses the same 1:1 pairing, with rounding by Convert.ToInt32.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_PingPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_PingPeriod.Value)
        End If
    End Sub

    ''' <summary>
    ''' A scroll writes the period back as a whole number.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' The ECU type list is cleared before it is refilled, so entries never pile up across brand
    ''' changes. Each case string must match the brand list text exactly.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim ECUBrnd_Listitem As String = CStr(CmbBx_EngBrnd_J1939.SelectedItem)
            CmbBx_EcuTyp_J1939.Items.Clear()

            ' Text that matches none of the cases falls to Case Else and loads the generic
            ' J1939EngineTypeStr list. This includes the case where nothing is selected.
            Select Case ECUBrnd_Listitem
                Case "Volvo"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939VolvoTypeStr)
                Case "Scania"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ScaniaTypeStr)
                Case "Cummins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CumminsStr)
                Case "Perkins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939PerkinsStr)
                Case "Deutz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DeutzStr)
                Case "MTU/MDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939MTUMDECStr)
                Case "Iveco"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939IvecoStr)
                Case "Bosch"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BoschStr)
                Case "Baudouin"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BaudouinStr)
                Case "Hatz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HatzStr)
                Case "Doosan"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DoosanStr)
                Case "Yanmar"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939YanmarStr)
                Case "Kohler"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KohlerStr)
                Case "Wildcat"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ZenithStr)
                Case "Kubota"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KubotaStr)
                Case "SDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939SdecStr)
                Case "TEDOM"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939TedomStr)
                Case "C.Greaves"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CGreavesStr)
                Case "Hyundai"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HyundaiStr)
                Case "Lister Petter"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ListerPetterStr)
                Case "Grupel"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939GrupelStr)
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            End Select

            ' Setting SelectedIndex to 0 needs the loaded array to have at least one entry, or it
            ' throws. Setting it also raises the ECU type box's own SelectedIndexChanged event.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Index 0 passes False to ExrcsWeekEnable, and every other index passes True. Reordering the
    ''' items in this combo box changes which choice disables the week controls.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four generator thresholds are kept in the order LVltShd &lt; LVltWrn &lt; HVltWrn &lt;
    ''' HVltShd. The edited control pushes every neighbour that breaks that order, by 0.1 for each
    ''' rank of distance.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        If MBVariable.AllEvntEnb Then
            Dim numerpick As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim pickervalue As Double = Convert.ToDouble(numerpick.Value)
            Dim pickername As String = numerpick.Name

            Select Case pickername
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    ' The tenth scaling matches the mains handlers, so 230.5 becomes 2305 on the
                    ' track bar.
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(pickervalue * 10)


                    ' Example: LVltShd 240 with LVltWrn 230, HVltWrn 235 and HVltShd 250 sets
                    ' LVltWrn to 240.1 and HVltWrn to 240.2. HVltShd stays at 250.
                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        ' Each assignment to another of the four up-downs raises ValueChanged and
                        ' runs this handler again for that control. The nested call syncs that
                        ' control's track bar and label and applies its own neighbour checks,
                        ' using the same 0.1-per-rank spacing.
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(pickervalue + 0.1)
                    End If

                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(pickervalue + 0.2)
                    End If

                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(pickervalue + 0.3)
                    End If

                    GensVoltLimLblSet(0)

                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    ' The low warning has neighbours on both sides: it pushes the two high
                    ' thresholds up and the low shutdown down.
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(pickervalue * 10)


                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(pickervalue + 0.1)
                    End If

                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(pickervalue + 0.2)
                    End If

                    ' For example, LVltWrn 220 with LVltShd 225 drops LVltShd to 219.9. A pushed
                    ' value outside a control's Minimum..Maximum makes the setter throw.
                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(pickervalue - 0.1)
                    End If

                    GensVoltLimLblSet(1)

                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    ' The high warning pushes the high shutdown up by 0.1 and pulls both low
                    ' thresholds down, by 0.1 and 0.2.
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(pickervalue * 10)

                    If pickervalue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(pickervalue + 0.1)
                    End If

                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(pickervalue - 0.1)
                    End If

                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(pickervalue - 0.2)
                    End If

                    GensVoltLimLblSet(2)

                ' The high shutdown is the top rank, so it only pulls the others down, by 0.1, 0.2
                ' and 0.3 in rank order.
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(pickervalue * 10)

                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(pickervalue - 0.1)
                    End If

                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(pickervalue - 0.2)
                    End If

                    If pickervalue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(pickervalue - 0.3)
                    End If

                    ' The label index equals the threshold's rank, counting 0 for LVltShd through
                    ' 3 for HVltShd.
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub
End Class
End Namespace
