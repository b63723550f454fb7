' Keeps paired slider and numeric-box controls on the configuration tab in step, and switches the
' threshold controls of seven senders on and off as their enable checkboxes change. Each slider
' holds ten times the numeric box value as an integer, so a slider position of 503 shows as 50.3
' and a numeric value of 50.0 puts the slider at 500. Every handler does nothing unless the shared
' AllEvntEnb flag is true, so other code can load values into these controls without setting off
' the cascades here. For each sender, the low alarm and low warning checkboxes share one masked
' text box, as do the high alarm and high warning checkboxes, and that box stays enabled while
' either of its two checkboxes is checked.
Imports System.Management
Imports System.IO.Ports
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.String
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo
Imports System.Media
Imports System.Math
Imports System.Net.Sockets
Imports Microsoft.VisualBasic
Imports D9001D.Globals
Imports D9001D.Common

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "CONFIGURATION TAB PART CONFIGURATION"
    'SLIDER CHANGED GENERAL CONFIGURATION
    'GENERATOR NOMINAL VOLTAGE
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        ' Only the numeric box is written here, and no label setter is called from this handler.
        ' When AllEvntEnb is false the slider can move without the numeric box following, so the
        ' two controls can drift apart until one is written again.
        If AllEvntEnb Then
            ' Dividing by the Decimal literal 10D keeps the result a Decimal, so slider position
            ' 2300 becomes exactly 230.0 rather than passing through a Double. A result outside
            ' the numeric box's Minimum..Maximum raises ArgumentOutOfRangeException, so the slider
            ' range must stay at ten times the box range.
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = TrckBr_Cnfg_GnNomVltPhPh2.Value / 10D
        End If
    End Sub
    'GENERATOR NOMINAL FREQUENCY
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        ' Going the other way, the Decimal value times ten is implicitly converted to the slider's
        ' Integer position. If the box allows a second decimal place, the scaled value can have a
        ' fraction and is rounded to even: 50.05 gives 500.5, which becomes 500.
        If AllEvntEnb Then
            ' Setting TrackBar.Value from code does not raise Scroll, so this write does not
            ' bounce back into the slider handler below. A position outside the slider's
            ' Minimum..Maximum throws here, and then neither label setter runs.
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            ' Both frequency limit label setters run after the slider update, each with the
            ' argument 255, which every caller in this file passes unchanged.
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' A slider move writes the numeric box, and a changed value raises the box's ValueChanged
    ''' handler above. That handler sets the slider to the position it already has and calls both
    ''' label setters. So after a scroll that changes the value, GensFrqLimLblSet and
    ''' MainsFrqLimLblSet each run twice: once from that handler and once from the lines below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = TrckBr_Cnfg_GnNomFrq2.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    'GENERATOR VOLTAGE TRANSFORMER RATIO
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        ' Unlike the frequency pair, this pair calls RfrshDisplydVal as well, last, after both
        ' voltage limit label setters.
        If AllEvntEnb Then
            ' A ratio of 1.5 maps to slider position 15. A ratio above the slider's Maximum
            ' divided by ten throws here, before any label is refreshed or the display refresh
            ' runs.
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Makes the same round trip as the frequency slider. The write below fires the numeric box
    ''' handler, so the two voltage label setters and RfrshDisplydVal each run twice for every
    ''' slider move that changes the value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            ' A slider position of 15 becomes the Decimal 1.5 here, which is the same scale the
            ' numeric box handler multiplies back by ten.
            NumUpDwn_Cnfg_GnVltTrns.Value = TrckBr_Cnfg_GnVltTrns.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region
#Region "RANGE/ACTION PART MEASUREMENT HIGH AND LOW ALARMS AND WARNINGS NEEDLES SETTINGS"
    'Checkbox check changed
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        ' Handles all four enable checkboxes of sender 1 and tells them apart by comparing the
        ' sender's Name with each checkbox's Name. Because the flag check wraps the whole body,
        ' checkboxes set from code while AllEvntEnb is false leave these controls in their
        ' previous Enabled state, so such code has to set them itself.
        If AllEvntEnb Then
            ' The implicit cast from Object needs Option Strict off. It succeeds because only
            ' CheckBox events are wired to this handler; any other sender type would raise
            ' InvalidCastException.
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                ' Each checkbox drives its own slider, numeric box and value label directly; only
                ' the masked text box depends on two checkboxes.
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    ' When checked, the low alarm slider, numeric box and value label are enabled,
                    ' and so is the masked low box it shares with the low warning checkbox.
                    If ChckBx_LowAlrmEnb_Snd1.Checked Then
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False
                        ' The masked low box is shared with the low warning checkbox, so it is
                        ' disabled only when that one is unchecked too. For example, turning low
                        ' alarm off while low warning is on leaves the box enabled.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                ' Same pattern as the low alarm case, with the roles of the two low checkboxes
                ' swapped.
                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' The low warning checkbox has no masked box of its own; checking it
                        ' enables the shared low alarm box.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        ' Checks the low alarm checkbox before disabling the shared box, so the
                        ' box stays usable while low alarm is still on.
                        If ChckBx_LowAlrmEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                ' The high pair mirrors the low pair, sharing MskdTxtBx_HighAlrm_Snd1 instead of
                ' the low box.
                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        ' Checking high warning enables the shared high masked box, the same box
                        ' the high alarm checkbox controls.
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        ' Leaves the shared high box enabled while high alarm is still checked.
                        If ChckBx_HighAlrmEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                ' The high alarm case controls its own slider, numeric box and label, and the
                ' shared high masked box.
                Case ChckBx_HighAlrmEnb_Snd1.Name
                    If ChckBx_HighAlrmEnb_Snd1.Checked Then
                        TrckBr_HighAlrm_Snd1.Enabled = True
                        NumUpDwn_HighAlrm_Snd1.Enabled = True
                        Lbl_Val_HighAlrm_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd1.Enabled = False
                        NumUpDwn_HighAlrm_Snd1.Enabled = False
                        Lbl_Val_HighAlrm_Snd1.Enabled = False
                        ' Disables the shared high box only when high warning is also unchecked;
                        ' with both unchecked, all four high controls end up disabled.
                        If ChckBx_HighWarnEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies sender 1's rules to the sender 2 controls. A change to these rules has to be copied
    ''' into each of the seven handlers to keep them identical.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                ' Unchecking low alarm for sender 2 while low warning is checked disables three
                ' controls and keeps the shared low masked box enabled.
                Case ChckBx_LowAlrmEnb_Snd2.Name
                    If ChckBx_LowAlrmEnb_Snd2.Checked Then
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False
                        If ChckBx_LowWarnEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked Then
                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False
                        ' With low alarm already off, unchecking low warning here disables the
                        ' shared low box as well, so no low control is left enabled.
                        If ChckBx_LowAlrmEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked Then
                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                ' Only the sender 2 controls named in each branch change; the controls of other
                ' senders are never touched by this handler.
                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked Then
                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False
                        If ChckBx_HighWarnEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' For sender 3, with high warning checked and high alarm unchecked, unchecking high warning
    ''' disables its slider, numeric box and label. Because high alarm is also off, it disables the
    ''' shared high masked box too.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        If ChckBx_LowWarnEnb_Snd3.Checked = False Then MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        ' Checking low warning re-enables the shared low box even if low alarm
                        ' stays unchecked.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd3.Checked = False Then MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd3.Checked = False Then MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False
                        ' The condition reads the other checkbox's current Checked value at the
                        ' moment of the event, so the order in which the two checkboxes are
                        ' switched does not change the end state.
                        If ChckBx_HighWarnEnb_Snd3.Checked = False Then MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules to sender 4. The Select Case has no Case Else, so an unmatched sender
    ''' name leaves every control unchanged.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd4.CheckedChanged, ChckBx_LowAlrmEnb_Snd4.CheckedChanged, ChckBx_HighWarnEnb_Snd4.CheckedChanged, ChckBx_LowWarnEnb_Snd4.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                Case ChckBx_LowAlrmEnb_Snd4.Name
                    If ChckBx_LowAlrmEnb_Snd4.Checked Then
                        TrckBr_LowAlrm_Snd4.Enabled = True
                        NumUpDwn_LowAlrm_Snd4.Enabled = True
                        Lbl_Val_LowAlrm_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd4.Enabled = False
                        NumUpDwn_LowAlrm_Snd4.Enabled = False
                        Lbl_Val_LowAlrm_Snd4.Enabled = False
                        If ChckBx_LowWarnEnb_Snd4.Checked = False Then MskdTxtBx_LowAlrm_Snd4.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd4.Name
                    If ChckBx_LowWarnEnb_Snd4.Checked Then
                        TrckBr_LowWarn_Snd4.Enabled = True
                        NumUpDwn_LowWarn_Snd4.Enabled = True
                        Lbl_Val_LowWarn_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd4.Enabled = False
                        NumUpDwn_LowWarn_Snd4.Enabled = False
                        Lbl_Val_LowWarn_Snd4.Enabled = False
                        ' Unchecking low warning disables the shared low box only when low alarm
                        ' is also off.
                        If ChckBx_LowAlrmEnb_Snd4.Checked = False Then MskdTxtBx_LowAlrm_Snd4.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd4.Name
                    If ChckBx_HighWarnEnb_Snd4.Checked Then
                        TrckBr_HighWarn_Snd4.Enabled = True
                        NumUpDwn_HighWarn_Snd4.Enabled = True
                        Lbl_Val_HighWarn_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd4.Enabled = False
                        NumUpDwn_HighWarn_Snd4.Enabled = False
                        Lbl_Val_HighWarn_Snd4.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd4.Checked = False Then MskdTxtBx_HighAlrm_Snd4.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd4.Name
                    If ChckBx_HighAlrmEnb_Snd4.Checked Then
                        TrckBr_HighAlrm_Snd4.Enabled = True
                        NumUpDwn_HighAlrm_Snd4.Enabled = True
                        Lbl_Val_HighAlrm_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd4.Enabled = False
                        NumUpDwn_HighAlrm_Snd4.Enabled = False
                        Lbl_Val_HighAlrm_Snd4.Enabled = False
                        If ChckBx_HighWarnEnb_Snd4.Checked = False Then MskdTxtBx_HighAlrm_Snd4.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules to sender 5. Each of the four Case values is the Name of a distinct
    ''' checkbox, so exactly one branch runs per event.
    ''' </summary>
    Private Sub ChckBx_Snd5_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd5.CheckedChanged, ChckBx_LowAlrmEnb_Snd5.CheckedChanged, ChckBx_HighWarnEnb_Snd5.CheckedChanged, ChckBx_LowWarnEnb_Snd5.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                Case ChckBx_LowAlrmEnb_Snd5.Name
                    If ChckBx_LowAlrmEnb_Snd5.Checked Then
                        TrckBr_LowAlrm_Snd5.Enabled = True
                        NumUpDwn_LowAlrm_Snd5.Enabled = True
                        Lbl_Val_LowAlrm_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd5.Enabled = False
                        NumUpDwn_LowAlrm_Snd5.Enabled = False
                        Lbl_Val_LowAlrm_Snd5.Enabled = False
                        If ChckBx_LowWarnEnb_Snd5.Checked = False Then MskdTxtBx_LowAlrm_Snd5.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd5.Name
                    If ChckBx_LowWarnEnb_Snd5.Checked Then
                        TrckBr_LowWarn_Snd5.Enabled = True
                        NumUpDwn_LowWarn_Snd5.Enabled = True
                        Lbl_Val_LowWarn_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd5.Enabled = False
                        NumUpDwn_LowWarn_Snd5.Enabled = False
                        Lbl_Val_LowWarn_Snd5.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd5.Checked = False Then MskdTxtBx_LowAlrm_Snd5.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd5.Name
                    If ChckBx_HighWarnEnb_Snd5.Checked Then
                        TrckBr_HighWarn_Snd5.Enabled = True
                        NumUpDwn_HighWarn_Snd5.Enabled = True
                        Lbl_Val_HighWarn_Snd5.Enabled = True
                        ' Enabling the shared high box here has no effect if high alarm had
                        ' already enabled it.
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd5.Enabled = False
                        NumUpDwn_HighWarn_Snd5.Enabled = False
                        Lbl_Val_HighWarn_Snd5.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd5.Checked = False Then MskdTxtBx_HighAlrm_Snd5.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd5.Name
                    If ChckBx_HighAlrmEnb_Snd5.Checked Then
                        TrckBr_HighAlrm_Snd5.Enabled = True
                        NumUpDwn_HighAlrm_Snd5.Enabled = True
                        Lbl_Val_HighAlrm_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd5.Enabled = False
                        NumUpDwn_HighAlrm_Snd5.Enabled = False
                        Lbl_Val_HighAlrm_Snd5.Enabled = False
                        If ChckBx_HighWarnEnb_Snd5.Checked = False Then MskdTxtBx_HighAlrm_Snd5.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules to sender 6. Checking low warning and then low alarm enables the
    ''' shared low masked box twice, which changes nothing more; unchecking either one alone leaves
    ''' the box enabled.
    ''' </summary>
    Private Sub ChckBx_Snd6_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd6.CheckedChanged, ChckBx_LowAlrmEnb_Snd6.CheckedChanged, ChckBx_HighWarnEnb_Snd6.CheckedChanged, ChckBx_LowWarnEnb_Snd6.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                Case ChckBx_LowAlrmEnb_Snd6.Name
                    If ChckBx_LowAlrmEnb_Snd6.Checked Then
                        TrckBr_LowAlrm_Snd6.Enabled = True
                        NumUpDwn_LowAlrm_Snd6.Enabled = True
                        Lbl_Val_LowAlrm_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd6.Enabled = False
                        NumUpDwn_LowAlrm_Snd6.Enabled = False
                        Lbl_Val_LowAlrm_Snd6.Enabled = False
                        If ChckBx_LowWarnEnb_Snd6.Checked = False Then MskdTxtBx_LowAlrm_Snd6.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd6.Name
                    If ChckBx_LowWarnEnb_Snd6.Checked Then
                        TrckBr_LowWarn_Snd6.Enabled = True
                        NumUpDwn_LowWarn_Snd6.Enabled = True
                        Lbl_Val_LowWarn_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd6.Enabled = False
                        NumUpDwn_LowWarn_Snd6.Enabled = False
                        Lbl_Val_LowWarn_Snd6.Enabled = False
                        ' The masked low box goes disabled only on the second of two unchecks,
                        ' whichever checkbox that is.
                        If ChckBx_LowAlrmEnb_Snd6.Checked = False Then MskdTxtBx_LowAlrm_Snd6.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd6.Name
                    If ChckBx_HighWarnEnb_Snd6.Checked Then
                        TrckBr_HighWarn_Snd6.Enabled = True
                        NumUpDwn_HighWarn_Snd6.Enabled = True
                        Lbl_Val_HighWarn_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd6.Enabled = False
                        NumUpDwn_HighWarn_Snd6.Enabled = False
                        Lbl_Val_HighWarn_Snd6.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd6.Checked = False Then MskdTxtBx_HighAlrm_Snd6.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd6.Name
                    If ChckBx_HighAlrmEnb_Snd6.Checked Then
                        TrckBr_HighAlrm_Snd6.Enabled = True
                        NumUpDwn_HighAlrm_Snd6.Enabled = True
                        Lbl_Val_HighAlrm_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd6.Enabled = False
                        NumUpDwn_HighAlrm_Snd6.Enabled = False
                        Lbl_Val_HighAlrm_Snd6.Enabled = False
                        If ChckBx_HighWarnEnb_Snd6.Checked = False Then MskdTxtBx_HighAlrm_Snd6.Enabled = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules to sender 7. Each checked box enables only its own slider, numeric
    ''' box and label, while the masked box for its low or high pair stays enabled while either
    ''' checkbox of that pair is checked.
    ''' </summary>
    Private Sub ChckBx_Snd7_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd7.CheckedChanged, ChckBx_LowAlrmEnb_Snd7.CheckedChanged, ChckBx_HighWarnEnb_Snd7.CheckedChanged, ChckBx_LowWarnEnb_Snd7.CheckedChanged
        If AllEvntEnb Then
            Dim Sndr As CheckBox = sender
            'sender's name
            Select Case Sndr.Name
                Case ChckBx_LowAlrmEnb_Snd7.Name
                    If ChckBx_LowAlrmEnb_Snd7.Checked Then
                        TrckBr_LowAlrm_Snd7.Enabled = True
                        NumUpDwn_LowAlrm_Snd7.Enabled = True
                        Lbl_Val_LowAlrm_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd7.Enabled = False
                        NumUpDwn_LowAlrm_Snd7.Enabled = False
                        Lbl_Val_LowAlrm_Snd7.Enabled = False
                        If ChckBx_LowWarnEnb_Snd7.Checked = False Then MskdTxtBx_LowAlrm_Snd7.Enabled = False
                    End If
                Case ChckBx_LowWarnEnb_Snd7.Name
                    If ChckBx_LowWarnEnb_Snd7.Checked Then
                        TrckBr_LowWarn_Snd7.Enabled = True
                        NumUpDwn_LowWarn_Snd7.Enabled = True
                        Lbl_Val_LowWarn_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd7.Enabled = False
                        NumUpDwn_LowWarn_Snd7.Enabled = False
                        Lbl_Val_LowWarn_Snd7.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd7.Checked = False Then MskdTxtBx_LowAlrm_Snd7.Enabled = False
                    End If
                Case ChckBx_HighWarnEnb_Snd7.Name
                    If ChckBx_HighWarnEnb_Snd7.Checked Then
                        TrckBr_HighWarn_Snd7.Enabled = True
                        NumUpDwn_HighWarn_Snd7.Enabled = True
                        Lbl_Val_HighWarn_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd7.Enabled = False
                        NumUpDwn_HighWarn_Snd7.Enabled = False
                        Lbl_Val_HighWarn_Snd7.Enabled = False
                        ' Leaves the shared high box enabled while high alarm is still checked.
                        If ChckBx_HighAlrmEnb_Snd7.Checked = False Then MskdTxtBx_HighAlrm_Snd7.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd7.Name
                    If ChckBx_HighAlrmEnb_Snd7.Checked Then
                        TrckBr_HighAlrm_Snd7.Enabled = True
                        NumUpDwn_HighAlrm_Snd7.Enabled = True
                        Lbl_Val_HighAlrm_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd7.Enabled = False
                        NumUpDwn_HighAlrm_Snd7.Enabled = False
                        Lbl_Val_HighAlrm_Snd7.Enabled = False
                        ' Unchecking high alarm disables the shared high box only when high
                        ' warning is unchecked as well.
                        If ChckBx_HighWarnEnb_Snd7.Checked = False Then MskdTxtBx_HighAlrm_Snd7.Enabled = False
                    End If
            End Select
        End If
    End Sub

#End Region
End Class
End Namespace
