' Keeps the generator nominal settings and the threshold panels of three senders consistent as the
' user edits them. Each numeric box is paired with a track bar at ten track bar steps per unit. A
' Scroll handler writes its numeric box, and that box's ValueChanged handler writes the track bar
' back and runs the dependent refreshes. Assigning a value to another numeric box in code runs
' that box's handler in turn. Every handler does nothing while the form flag AllEvntEnb is false,
' so clearing it lets values be set without any of these cascades. For each sender, check boxes
' enable the controls of one threshold, and the numeric handlers push neighbouring thresholds so
' the four stay in strict order.
Imports System.Math
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "NumericUpDown Generator Nominal Voltage 2"
    ''' <summary>
    ''' Phase-to-neutral nominal voltage changed, whether by the user, by the Scroll handler below
    ''' or by the phase-phase handler further down. It mirrors the value onto the track bar, derives
    ''' the phase-phase box and then refreshes the limit labels and displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            ' The track bar holds tenths, so 230.5 becomes 2305. Convert.ToInt32 rounds a decimal
            ' to the nearest integer, and the track bar's range must cover ten times the numeric
            ' box's range or the assignment is rejected. Setting Value in code does not raise
            ' Scroll, so this does not bounce back into the Scroll handler.
            TrckBr_Cnfg_GnNomVlt2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            ' Assigning the phase-phase box raises its ValueChanged handler, which divides by
            ' 1.732 and writes the result back into this box. That can run this handler again, and
            ' the exchange settles once an assignment leaves a value unchanged, because
            ' NumericUpDown raises ValueChanged only on an actual change.
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
            ' These refreshes come after both derived controls are updated, so they run with the
            ' track bar and phase-phase value already current.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user interaction with the track bar, not by the Value assignment at
    ''' the ValueChanged handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            ' Converts tenths back, so 2305 becomes 230.5. This assignment also runs the
            ' ValueChanged handler above, which rewrites the same track bar value, derives
            ' phase-phase and repeats the refresh calls that follow here.
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "NumericUpDown Voltage System PhPh 2"
    ''' <summary>
    ''' Phase-phase nominal voltage changed. It performs no refreshes itself; they happen only
    ''' through the phase-neutral handler when the assignment at the end actually changes that box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb Then
            ' Same tenths scaling as the phase-neutral pair, for example 400.0 becomes 4000.
            TrckBr_Cnfg_GnNomVltPhPh2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
            ' Converts phase-phase to phase-neutral with the fixed factor 1.732, not CoefPhNTPhPh,
            ' so 400 gives about 230.95.
            Dim VoltPhN As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            ' The result is clamped to the phase-neutral box's Minimum and Maximum before
            ' assignment, because NumericUpDown rejects Value outside that range. A phase-phase
            ' value whose quotient falls outside the range pins phase-neutral to the nearer bound.
            If VoltPhN < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then _
                VoltPhN = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            If VoltPhN > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then _
                VoltPhN = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            ' Triggers the phase-neutral ValueChanged handler, which recomputes this box from the
            ' clamped value times CoefPhNTPhPh. That can move this box away from what the user
            ' typed.
            NumUpDwn_Cnfg_GnNomVlt2.Value = VoltPhN
        End If
    End Sub

    ''' <summary>
    ''' All derived work, including the phase-neutral update, happens in the ValueChanged handler
    ''' this assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub
#End Region

#Region "NumericUpDown Generator Frequency N 2"
    ''' <summary>
    ''' Frequency follows the same box and track bar pairing as voltage, but refreshes only the
    ''' generator and mains frequency limit labels, with no displayed-value refresh.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            ' Tenths again: 50.0 on the box is 500 on the track bar.
            TrckBr_Cnfg_GnNomFrq2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The assignment below also runs the ValueChanged handler above, so the two label calls run
    ''' twice per scroll step.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
#End Region

#Region "NumericUpDown Voltage Trans Generator Number 2"
    ''' <summary>
    ''' Same pattern as the nominal voltage pair: a change here reruns both voltage limit label
    ''' routines and the displayed-value refresh.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            ' Stored in tenths, for example 12.5 becomes 125.
            TrckBr_Cnfg_GnVltTrns.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 10 restores the box value, and the resulting ValueChanged repeats the refreshes
    ''' below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "Senders"
#Region "CheckBox Change Specified : Sender 1"
    ''' <summary>
    ''' One handler serves all four enable check boxes of sender 1 and tells them apart by comparing
    ''' the sender's Name with each box's Name. Low alarm and low warn share MskdTxtBx_LowAlrm_Snd1,
    ''' and high alarm and high warn share MskdTxtBx_HighAlrm_Snd1.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        If AllEvntEnb Then
            ' CType fails for a sender that is not a CheckBox, but only CheckBox events are wired
            ' in the Handles clause.
            Dim CheckBox As CheckBox = CType(sender, CheckBox)
            Dim StrCheckBoxName As String = CheckBox.Name

            ' Checking a box enables its own track bar, numeric box and value label and the pair's
            ' shared masked text box. Clearing it disables its own three controls.
            If StrCheckBoxName = ChckBx_LowAlrmEnb_Snd1.Name Then
                If ChckBx_LowAlrmEnb_Snd1.Checked Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' The shared masked box is disabled only when the partner check box is also
                    ' cleared. For example, clearing low alarm while low warn stays checked leaves
                    ' MskdTxtBx_LowAlrm_Snd1 enabled.
                    If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_LowWarnEnb_Snd1.Name Then
                If ChckBx_LowWarnEnb_Snd1.Checked Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' Low warn enables the low alarm masked box because that box is shared by the
                    ' low pair.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    ' The mirror of the low alarm rule: the shared box goes off only once both low
                    ' check boxes are cleared.
                    If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighWarnEnb_Snd1.Name Then
                If ChckBx_HighWarnEnb_Snd1.Checked Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' High warn likewise shares MskdTxtBx_HighAlrm_Snd1 with high alarm.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    ' Disabled only when high alarm is also unchecked.
                    If Not ChckBx_HighAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighAlrmEnb_Snd1.Name Then
                ' High alarm mirrors high warn: it enables its own controls and the shared box,
                ' and it turns the shared box off only if high warn is clear.
                If ChckBx_HighAlrmEnb_Snd1.Checked Then
                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd1.Checked Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "CheckBox Change Specified : Sender 2"
    ''' <summary>
    ''' Identical to the sender 1 handler but wired to the Snd2 controls. Any change to the enable
    ''' rules has to be repeated in all three sender handlers.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim CheckBox As CheckBox = CType(sender, CheckBox)
            Dim StrCheckBoxName As String = CheckBox.Name

            If StrCheckBoxName = ChckBx_LowAlrmEnb_Snd2.Name Then
                If ChckBx_LowAlrmEnb_Snd2.Checked Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    If Not ChckBx_LowWarnEnb_Snd2.Checked Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_LowWarnEnb_Snd2.Name Then
                If ChckBx_LowWarnEnb_Snd2.Checked Then
                    TrckBr_LowWarn_Snd2.Enabled = True
                    NumUpDwn_LowWarn_Snd2.Enabled = True
                    Lbl_Val_LowWarn_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowWarn_Snd2.Enabled = False
                    NumUpDwn_LowWarn_Snd2.Enabled = False
                    Lbl_Val_LowWarn_Snd2.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd2.Checked Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighWarnEnb_Snd2.Name Then
                If ChckBx_HighWarnEnb_Snd2.Checked Then
                    TrckBr_HighWarn_Snd2.Enabled = True
                    NumUpDwn_HighWarn_Snd2.Enabled = True
                    Lbl_Val_HighWarn_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighWarn_Snd2.Enabled = False
                    NumUpDwn_HighWarn_Snd2.Enabled = False
                    Lbl_Val_HighWarn_Snd2.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd2.Checked Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighAlrmEnb_Snd2.Name Then
                If ChckBx_HighAlrmEnb_Snd2.Checked Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd2.Checked Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "CheckBox Change Specified : Sender 3"
    ''' <summary>
    ''' Sender 3 copy of the same enable logic, with its own shared low and high masked boxes.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim CheckBox As CheckBox = CType(sender, CheckBox)
            Dim StrCheckBoxName As String = CheckBox.Name

            If StrCheckBoxName = ChckBx_LowAlrmEnb_Snd3.Name Then
                If ChckBx_LowAlrmEnb_Snd3.Checked Then
                    TrckBr_LowAlrm_Snd3.Enabled = True
                    NumUpDwn_LowAlrm_Snd3.Enabled = True
                    Lbl_Val_LowAlrm_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd3.Enabled = False
                    NumUpDwn_LowAlrm_Snd3.Enabled = False
                    Lbl_Val_LowAlrm_Snd3.Enabled = False
                    If Not ChckBx_LowWarnEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_LowWarnEnb_Snd3.Name Then
                If ChckBx_LowWarnEnb_Snd3.Checked Then
                    TrckBr_LowWarn_Snd3.Enabled = True
                    NumUpDwn_LowWarn_Snd3.Enabled = True
                    Lbl_Val_LowWarn_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowWarn_Snd3.Enabled = False
                    NumUpDwn_LowWarn_Snd3.Enabled = False
                    Lbl_Val_LowWarn_Snd3.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighWarnEnb_Snd3.Name Then
                If ChckBx_HighWarnEnb_Snd3.Checked Then
                    TrckBr_HighWarn_Snd3.Enabled = True
                    NumUpDwn_HighWarn_Snd3.Enabled = True
                    Lbl_Val_HighWarn_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighWarn_Snd3.Enabled = False
                    NumUpDwn_HighWarn_Snd3.Enabled = False
                    Lbl_Val_HighWarn_Snd3.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf StrCheckBoxName = ChckBx_HighAlrmEnb_Snd3.Name Then
                If ChckBx_HighAlrmEnb_Snd3.Checked Then
                    TrckBr_HighAlrm_Snd3.Enabled = True
                    NumUpDwn_HighAlrm_Snd3.Enabled = True
                    Lbl_Val_HighAlrm_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd3.Enabled = False
                    NumUpDwn_HighAlrm_Snd3.Enabled = False
                    Lbl_Val_HighAlrm_Snd3.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' ° Triggers while change value of the specified Numeric UpDown for Trim High Warn & Alarm and Low Warn & Alarm 
    ''' ° Makes sure that Numeric UpDown values follow the below rule
    '''       NumUpDwn_High Warn(n + 1) <= NumUpDwn_High Alarm(n)
    '''       NumUpDwn_Low Warn(n - 1)  >= NumUpDwn_Low Alarm(n)
    ''' ° Also refreshs Track Bar Value of the specified triggered Numeric UpDn Ctrl's Category 
    ''' </summary>
    ''' <remarks></remarks>
#Region "NumericUpDown Change Specified : Sender 1"
    ''' <summary>
    ''' For sender 1, the changed box refreshes its value label and track bar and then pushes any
    ''' neighbour it has reached or crossed. Each push is an assignment that raises this handler
    ''' again for that neighbour, so pushes cascade until the order holds with at least 0.1 between
    ''' adjacent thresholds.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged
        If AllEvntEnb Then
            ' The Select Case below matches literal control names, so renaming a control in the
            ' designer silently stops its case from running.
            Dim NumericUpDn As NumericUpDown = CType(sender, NumericUpDown)
            ' numValue is a local copy taken once, so nested runs of this handler triggered by the
            ' pushes below do not change it. The later comparisons in the same case still read the
            ' neighbours' current values, which earlier pushes may already have moved.
            Dim numValue As Double = Convert.ToDouble(NumericUpDn.Value)
            ' A High State Is More Protected Than A Low State
            ' HighAlrm >= HighWarn >= LowWarn >= LowAlrm
            Select Case NumericUpDn.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label shows the value converted by CnvrtUnitToUnitStr using sender type
                    ' entry 0. Senders 2 and 3 use entries 1 and 2.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(0))
                    ' CInt rounds to nearest even on ties, so 3.25 gives 32 while 3.35 gives 34.
                    ' The track bar's range must cover ten times the box's range.
                    TrckBr_LowAlrm_Snd1.Value = CInt(numValue * 10)
                    ' Worked example with low alarm raised to 5.0 while low warn is 4.0, high warn
                    ' 6.0 and high alarm 8.0: low warn becomes 5.1, its nested run moves nothing
                    ' further, and the result is 5.0, 5.1, 6.0, 8.0. The offsets 0.1, 0.2 and 0.3
                    ' keep every pushed neighbour distinct.
                    If numValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(numValue + 0.2)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(numValue + 0.3)
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = CInt(numValue * 10)
                    ' Low warn pushes both high thresholds up by 0.1 and 0.2 when it reaches them,
                    ' keeping them in order above it.
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(numValue + 0.2)
                    ' Uses <= so equal values are also separated; low alarm drops to 0.1 below low
                    ' warn.
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(numValue - 0.1)
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CInt(numValue * 10)
                    ' High warn pushes high alarm up and both low thresholds down, so it can move
                    ' neighbours in both directions in one change.
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = CDec(numValue + 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(numValue - 0.2)
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = CInt(numValue * 10)
                    ' Worked example with high alarm lowered to 3.0 while high warn is 6.0, low
                    ' warn 4.0 and low alarm 2.0: high warn becomes 2.9, its nested run lowers low
                    ' warn to 2.8, and the two later checks here then find nothing to change. The
                    ' result is 3.0, 2.9, 2.8, 2.0.
                    If numValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = CDec(numValue - 0.2)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = CDec(numValue - 0.3)
            End Select
        End If
    End Sub
#End Region

#Region "NumericUpDown Change Specified : Sender 2"
    ''' <summary>
    ''' Sender 2 copy of the ordering logic, using sender type entry 1 and the Snd2 controls. Its
    ''' case strings must match those control names exactly.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged
        If AllEvntEnb Then
            Dim NumericUpDn As NumericUpDown = CType(sender, NumericUpDown)
            Dim numValue As Double = Convert.ToDouble(NumericUpDn.Value)
            ' A High State Is More Protected Than A Low State
            ' HighAlrm >= HighWarn >= LowWarn >= LowAlrm
            Select Case NumericUpDn.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(numValue + 0.2)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(numValue + 0.3)
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(numValue + 0.2)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(numValue - 0.1)
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = CDec(numValue + 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(numValue - 0.2)
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(numValue * 10)
                    If numValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = CDec(numValue - 0.2)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = CDec(numValue - 0.3)
            End Select
        End If
    End Sub
#End Region

#Region "NumericUpDown Change Specified : Sender 3"
    ''' <summary>
    ''' Sender 3 copy, using sender type entry 2. Any change to offsets or ordering must be made
    ''' identically in all three sender handlers.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim NumericUpDn As NumericUpDown = CType(sender, NumericUpDown)
            Dim numValue As Double = Convert.ToDouble(NumericUpDn.Value)
            ' A High State Is More Protected Than A Low State
            ' HighAlrm >= HighWarn >= LowWarn >= LowAlrm
            Select Case NumericUpDn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(numValue + 0.2)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(numValue + 0.3)
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(numValue + 0.1)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(numValue + 0.2)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(numValue - 0.1)
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(numValue * 10)
                    If numValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = CDec(numValue + 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(numValue - 0.2)
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(numValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(numValue * 10)
                    If numValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = CDec(numValue - 0.1)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = CDec(numValue - 0.2)
                    If numValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = CDec(numValue - 0.3)
            End Select
        End If
    End Sub
#End Region

#End Region

End Class
End Namespace
