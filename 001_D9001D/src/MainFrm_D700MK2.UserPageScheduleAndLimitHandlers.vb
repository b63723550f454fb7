Imports System.Threading
Imports System.Data.SqlClient
Imports General_Class.D9001DLibrary
Imports System.IO
Imports System.Windows.Forms
Imports System.Math
Imports System
Imports General_Class.ModbusRtuJg

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "USER_PAGE_SETUP"

#Region "COMBO_BOX"

    'User_Page_Parameter 6 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged

    'User_Page_Parameter 7 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged

    'User_Page_Parameter 8 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged

    'User_Page_Parameter 9 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged

    'User_Page_Parameter 10 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged

    'User_Page_Parameter 11 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged

    'User_Page_Parameter 12 index change event
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the new user page parameter
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex

            'Save the new value to the settings file
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)

            'Sub routine to set the user page parameter label's text based on the given index and value
            'Format of SetUsrPgSdwLblIx(total number of combo boxes, current combo box index)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged

#End Region 'COMBO_BOX

#Region "BUTTONS"

    'Scheduler - Monday all on button
    Private Sub Btn_Schdl_MonAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The loop assumes the Monday list has at least 24 items, indexes 0 to 23.
                ' SetItemChecked throws ArgumentOutOfRangeException on a shorter list.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_MonAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click

    'Scheduler - Monday all off button
    Private Sub Btn_Schdl_MonAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Monday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_MonAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click

    'Scheduler - Tuesday all on button
    Private Sub Btn_Schdl_TueAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Tuesday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_TueAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click

    'Scheduler - Tuesday all off button
    Private Sub Btn_Schdl_TueAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Tuesday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_TueAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click

    'Scheduler - Wednesday all on button
    Private Sub Btn_Schdl_WedAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Wednesday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_WedAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click

    'Scheduler - Wednesday all off button
    Private Sub Btn_Schdl_WedAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Wednesday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_WedAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click

    'Scheduler - Thursday all on button
    Private Sub Btn_Schdl_ThuAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Thursday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_ThuAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click

    'Scheduler - Thursday all off button
    Private Sub Btn_Schdl_ThuAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Thursday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_ThuAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click

    'Scheduler - Friday all on button
    Private Sub Btn_Schdl_FriAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Friday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_FriAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click

    'Scheduler - Friday all off button
    Private Sub Btn_Schdl_FriAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Friday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_FriAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click

    'Scheduler - Saturday all on button
    Private Sub Btn_Schdl_SatAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Saturday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_SatAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click

    'Scheduler - Saturday all off button
    Private Sub Btn_Schdl_SatAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Saturday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_SatAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click

    'Scheduler - Sunday all on button
    Private Sub Btn_Schdl_SunAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to checked
            For Indx = 0 To 23 Step 1

                ' The Sunday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Indx, True)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_SunAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click

    'Scheduler - Sunday all off button
    Private Sub Btn_Schdl_SunAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set all checked boxes to un checked
            For Indx = 0 To 23 Step 1

                ' The Sunday list must have at least 24 items, or this call throws.
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Indx, False)

            Next Indx 'For Indx = 0 To 23 Step 1

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub Btn_Schdl_SunAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click

#End Region 'BUTTONS

#Region "NUMERIC_UP_DOWN"

    'Mains - Voltage low limit numeric up down
    'Mains - Voltage high limit numeric up down
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As System.Object, e As System.EventArgs)

        'Declare the variables
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVlu As Double
        Dim NumUpDwnNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            NumUpDwn = CType(sender, NumericUpDown)
            ' NumericUpDown.Value is a Decimal. The 0.1 steps below are done in Double, and the
            ' result is turned back to Decimal when it is assigned to a Value.
            NumUpDwnVlu = Convert.ToDouble(NumUpDwn.Value)
            ' The Select below matches on the control's Name string. Renaming either mains voltage
            ' box in the designer stops its case from running.
            NumUpDwnNme = NumUpDwn.Name

            'Set the track bar's position variable to the numeric up down's value and set the other associated items based on which numeric up down changed
            Select Case NumUpDwnNme
                ' The track bar holds tenths, so 230.5 gives 2305. TrackBar.Value throws outside
                ' its Minimum to Maximum, so the bar's range must be ten times the numeric up
                ' down's range. Setting the Value from code does not raise Scroll, so the track
                ' bar handler is not re-entered from here.
                Case "NumUpDwn_Cnfg_MnLVltLim"

                    'Set the low voltage limit's track bar value
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value is greater than the high limit value
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then

                        'Set the high limit value to one minor increment above the low limit value
                        NumUpDwn_Cnfg_MnHVltLim.Value = NumUpDwnVlu + 0.1

                    End If 'If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then

                    'Call the low limit set function
                    MainsVoltLimLblSet(0)

                    'Call the drop limit set function
                    MainsVoltLimLblSet(2)

                ' Moving the low limit to high - 0.1 raises the low box's ValueChanged. That value
                ' sits below the high limit, so the check in the low case leaves the high limit
                ' alone and the two boxes do not keep pushing each other. For example, high 195.0
                ' with low 200.0 gives low 194.9 and a bar of 1949.
                Case "NumUpDwn_Cnfg_MnHVltLim"

                    'Set the high voltage limit's track bar value
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value is less than the low limit value
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then
                        'Set the low limit value to one minor increment below the high limit value
                        NumUpDwn_Cnfg_MnLVltLim.Value = NumUpDwnVlu - 0.1
                    End If 'If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then

                    'Call the high limit set function
                    MainsVoltLimLblSet(1)

            End Select 'Select Case NumUpDwnNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As System.Object, e As System.EventArgs)

    'Mains - Voltage low limit track bar
    'Mains - Voltage high limit track bar
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As System.Object, e As System.EventArgs)

        'Declare the variables
        Dim TrckBr As TrackBar
        Dim TrckBrVlu As Double
        Dim TrckBrNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            TrckBr = CType(sender, TrackBar)
            ' The Integer position of the track bar is widened to Double before it is divided by
            ' 10.
            TrckBrVlu = TrckBr.Value
            ' The Select below matches on the control's Name string. Renaming either voltage bar
            ' stops its case from running.
            TrckBrNme = TrckBr.Name

            'Set the numeric up down's value and set the other associated items based on which track bar was scrolled
            Select Case TrckBrNme
                ' Dividing by 10 turns the tenths back into the box's units, so a bar of 2305
                ' gives 230.5. The assignment raises the box's ValueChanged when the value
                ' differs. The low and high ordering is applied only in that ValueChanged path,
                ' never in this handler.
                Case "TrckBr_Cnfg_MnLVltLim"

                    'Set the low voltage limit's numeric up down value
                    NumUpDwn_Cnfg_MnLVltLim.Value = CDec(TrckBrVlu / 10)

                    'Call the low limit set function
                    MainsVoltLimLblSet(0)

                    'Call the drop limit set function
                    MainsVoltLimLblSet(2)

                ' As with the low bar, 2480 gives 248.0. This handler does not compare the value
                ' against the low limit, so the ordering depends on the numeric up down's
                ' ValueChanged.
                Case "TrckBr_Cnfg_MnHVltLim"

                    'Set the high limit's numeric up down value
                    NumUpDwn_Cnfg_MnHVltLim.Value = CDec(TrckBrVlu / 10)

                    'Call the high limit set function
                    MainsVoltLimLblSet(1)

            End Select 'Select Case TrckBrNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As System.Object, e As System.EventArgs)

    'Mains - No Load Voltage Drop numeric up down
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_MnVltDrp.Value = CInt(NumUpDwn_Cnfg_MnVltDrp.Value * 10)

            'Call the drop limit set function
            MainsVoltLimLblSet(2)

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged

    'Mains - No Load Voltage Drop track bar
    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10

            'Call the drop limit set function
            MainsVoltLimLblSet(2)

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll

    'Mains - Voltage Fail Timer numeric up down
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_MnVltFl.Value = CInt(NumUpDwn_Cnfg_MnVltFl.Value)

            'Set the overview associated mains voltage fail timer numeric up down value to the current numeric up down
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged

    'Mains - Voltage Fail Timer track bar
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value

            'Set the overview associated mains voltage fail timer numeric up down value to the current track bar
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll

    'Mains - Frequency low limit numeric up down
    'Mains - Frequency high limit numeric up down
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs)

        'Declare the variables
        Dim NumUpDwn As NumericUpDown
        ' The Double copy is used for the 0.1 steps. Each sum is converted back to Decimal when
        ' written to a box's Value.
        Dim NumUpDwnVlu As Double
        Dim NumUpDwnNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            NumUpDwn = CType(sender, NumericUpDown)
            ' The limit is converted to Double so it can be compared with the other limit and
            ' stepped by 0.1.
            NumUpDwnVlu = Convert.ToDouble(NumUpDwn.Value)
            ' The Select below matches on the control's Name string. Renaming either frequency box
            ' stops its case from running.
            NumUpDwnNme = NumUpDwn.Name

            'Set the track bar's position variable to the numeric up down's value and set the other associated items based on which numeric up down changed
            Select Case NumUpDwnNme
                ' Frequency is stored in tenths on the track bar, so 50.0 gives 500. Raising the
                ' high limit to low + 0.1 throws if that exceeds the high box's Maximum.
                Case "NumUpDwn_Cnfg_FrqLLim"

                    'Set the low frequency limit's track bar value
                    TrckBr_Cnfg_FrqLLim.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value is greater than the high limit value
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then

                        'Set the high limit value to one minor increment above the low limit value
                        NumUpDwn_Cnfg_FrqHLim.Value = NumUpDwnVlu + 0.1

                    End If 'If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then

                    'Call the low limit set function
                    MainsFrqLimLblSet(0)

                ' The low frequency limit is moved to high - 0.1 only when the new high value is
                ' at or below it. For example, high 49.0 with low 49.5 gives low 48.9.
                Case "NumUpDwn_Cnfg_FrqHLim"

                    'Set the high frequency limit's track bar value
                    TrckBr_Cnfg_FrqHLim.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value is less than the low limit value
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then
                        'Set the low limit value to one minor increment below the high limit value
                        NumUpDwn_Cnfg_FrqLLim.Value = NumUpDwnVlu - 0.1
                    End If 'If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then

                    'Call the high limit set function
                    MainsFrqLimLblSet(1)

            End Select 'Select Case NumUpDwnNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs)

    'Mains - Frequency low limit track bar
    'Mains - Frequency high limit track bar
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As System.Object, e As System.EventArgs)

        'Declare the variables
        Dim TrckBr As TrackBar
        Dim TrckBrVlu As Double
        Dim TrckBrNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            TrckBr = CType(sender, TrackBar)
            ' The Integer position of the track bar is widened to Double before it is divided by
            ' 10.
            TrckBrVlu = TrckBr.Value
            ' The Select below matches on the control's Name string. Renaming either frequency bar
            ' stops its case from running.
            TrckBrNme = TrckBr.Name

            'Set the numeric up down's value and set the other associated items based on which track bar was scrolled
            Select Case TrckBrNme
                ' The bar value is divided by 10 for the box, so 475 gives 47.5. The ordering
                ' against the high limit happens only in the numeric up down's ValueChanged path.
                Case "TrckBr_Cnfg_FrqLLim"

                    'Set the low frequency limit's numeric up down value
                    NumUpDwn_Cnfg_FrqLLim.Value = CDec(TrckBrVlu / 10)

                    'Call the low limit set function
                    MainsFrqLimLblSet(0)

                ' The bar value is divided by 10 for the box, so 525 gives 52.5. The ordering
                ' against the low limit happens only in the numeric up down's ValueChanged path.
                Case "TrckBr_Cnfg_FrqHLim"

                    'Set the high limit's numeric up down value
                    NumUpDwn_Cnfg_FrqHLim.Value = CDec(TrckBrVlu / 10)

                    'Call the high limit set function
                    MainsFrqLimLblSet(1)

            End Select 'Select Case TrckBrNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As System.Object, e As System.EventArgs)

    'Mains - Frequency Fail Timer numeric up down
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_FrqFlTmr.Value = CInt(NumUpDwn_Cnfg_FrqFlTmr.Value)

            'Set the overview associated mains frequency fail timer numeric up down value to the current numeric up down
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged

    'Mains - Frequency Fail Timer track bar
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value

            'Set the overview associated mains frequency fail timer numeric up down value to the current track bar
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll

    'Web Server Refresh Time numeric up down
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_WebRfrsh.Value = CInt(NumUpDwn_Cnfg_WebRfrsh.Value)

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged

    'Web Server Refresh Time track bar
    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll

    'Raw Bandwidth Refresh Time numeric up down
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_RbwRfrsh.Value = CInt(NumUpDwn_Cnfg_RbwRfrsh.Value)

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged

    'Raw Bandwidth Refresh Time track bar
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll

    'Ping Period numeric up down
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_PingPeriod.Value = CInt(NumUpDwn_Cnfg_PingPeriod.Value)

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged

    'Ping Period track bar
    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the numeric up down value to the track bar value
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_PingPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll

    'EngBrnd_J1939 combo box index change event
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged

        'Local declarations
        Dim TmpStr As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Get the current brand
            TmpStr = CmbBx_EngBrnd_J1939.SelectedItem

            'Clear all of the items from the engine type combo box
            CmbBx_EcuTyp_J1939.Items.Clear()

            'Based on the current selection, repopulate the engine type combo box with the correct options
            Select Case TmpStr
                ' Each Case must match the brand combo box's item text exactly. Any text not
                ' listed here falls through to the generic list in Case Else.
                Case "Volvo"

                    'Add the Volvo enginge arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939VolvoTypeStr)
                Case "Scania"

                    'Add the Scania enginge arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ScaniaTypeStr)
                Case "Cummins"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CumminsStr)

                Case "Perkins"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939PerkinsStr)
                Case "Deutz"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DeutzStr)
                Case "MTU/MDEC"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939MTUMDECStr)
                Case "Iveco"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939IvecoStr)
                Case "Bosch"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BoschStr)
                Case "Baudouin"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BaudouinStr)
                Case "Hatz"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HatzStr)
                Case "Doosan"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DoosanStr)
                Case "Yanmar"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939YanmarStr)
                Case "Kohler"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KohlerStr)
                Case "Wildcat"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ZenithStr)
                Case "Kubota"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KubotaStr)
                Case "SDEC"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939SdecStr)
                Case "TEDOM"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939TedomStr)
                Case "C.Greaves"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CGreavesStr)

                Case "Hyundai"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HyundaiStr)

                Case "Lister Petter"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ListerPetterStr)

                Case "Grupel"

                    'Add the data format arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939GrupelStr)

                ' Case Else is also reached when there is no selection, because no brand string
                ' matches then. The generic J1939 list is used in that case.
                Case Else

                    'Add the generic J1939 type arrary to the current list
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            End Select 'Select Case TmpStr

            'Reset the combo box to the first item
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged

    'Mode_Exercise_Period combo box index change event
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'If the current period selection is two weeks then enable the extra week options
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then

                'Call function to set the condition of the exercise choices
                ExrcsWeekEnable(False)
            Else
                'Call function to set the condition of the exercise choices
                ExrcsWeekEnable(True)
            End If 'If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged

    'Generators - Line to Line Voltage Low Limit numeric up down
    'Generators - Line to Line Voltage High Warning numeric up down
    'Generators - Line to Line Voltage High Shutdown numeric up down
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged

        'Declare the variables
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVlu As Double
        Dim NumUpDwnNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            NumUpDwn = CType(sender, NumericUpDown)
            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum to Maximum.
            ' Every box that can be pushed here needs a range wide enough to take the sender's
            ' value plus or minus up to 0.3.
            NumUpDwnVlu = Convert.ToDouble(NumUpDwn.Value)
            ' The Select below matches on the control's Name string. Renaming a control in the
            ' designer makes its case stop matching, and nothing else reports it.
            NumUpDwnNme = NumUpDwn.Name

            'Set the track bar's position variable to the numeric up down's value and set the other associated items based on which numeric up down changed
            Select Case NumUpDwnNme
                ' The four generator voltage limits are kept in the order low shutdown < low
                ' warning < high warning < high shutdown, with each pushed limit at least 0.1
                ' clear of the one that moved. For example, low shutdown set to 450.0 with low
                ' warning 380.0, high warning 440.0 and high shutdown 460.0 gives low warning
                ' 450.1 and high warning 450.2, and leaves high shutdown at 460.0.
                Case "NumUpDwn_Cnfg_GnLVltShd"

                    'Set the low limit shutdown limit's track bar value
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value equals or is higher than the low limit warning limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then

                        'Set the low limit warning limit to one minor increment above the low limit value
                        NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVlu + 0.1

                    End If

                    'Check to see if the numeric up down value equals or is higher than the high limit warning limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then

                        'Set the high limit warning limit to two minor increments above the low limit value
                        NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVlu + 0.2

                    End If

                    'Check to see if the numeric up down value equals or is higher than the high limit shutdown limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then

                        'Set the high limit shutdown limit to three minor increments above the low limit value
                        NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVlu + 0.3

                    End If

                    'Call the low shutdown limit set function
                    GensVoltLimLblSet(0)

                ' When the low warning moves, its neighbours on both sides are checked. The upper
                ' ones are pushed up by 0.1 and 0.2, and the low shutdown is pushed down by 0.1.
                ' For example, low warning 300.0 against low shutdown 310.0 gives low shutdown
                ' 299.9.
                Case "NumUpDwn_Cnfg_GnLVltWrn"

                    'Set the low warning limit's track bar value
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value equals or is higher than the high limit warning limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then

                        'Set the high limit warning limit to one minor increment above the low limit value
                        NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVlu + 0.1

                    End If

                    'Check to see if the numeric up down value equals or is higher than the high limit shutdown limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then

                        'Set the high limit shutdown limit to two minor increments above the low limit value
                        NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVlu + 0.2

                    End If

                    'Check to see if the numeric up down value equals or is lower than the low limit shutdown limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then

                        'Set the low limit shutdown limit to one minor decrement below the low limit value
                        NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVlu - 0.1

                    End If

                    'Call the low limit warning set function
                    GensVoltLimLblSet(1)

                ' When the high warning moves, the high shutdown is pushed up by 0.1, and the two
                ' low limits are pushed down by 0.1 and 0.2. Each comparison reads the other box's
                ' current Value, so a push made by an earlier step is already seen by the later
                ' checks.
                Case "NumUpDwn_Cnfg_GnHVltWrn"

                    'Set the high limit warning limit's track bar value
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value equals or is higher than the high limit shutdown limit
                    If NumUpDwnVlu >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        'Set the high limit shutdown limit to one minor increment above the low limit value
                        NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVlu + 0.1
                    End If

                    'Check to see if the numeric up down value equals or is lower than the low limit warning limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        'Set the low limit warning limit to one minor increment below the low limit value
                        NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVlu - 0.1
                    End If

                    'Check to see if the numeric up down value equals or is lower than the low limit shutdown limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        'Set the low limit shutdown limit to two minor increments below the low limit value
                        NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVlu - 0.2
                    End If

                    'Call the high limit warning set function
                    GensVoltLimLblSet(2)

                ' When the high shutdown moves, every other limit may be pushed down, by 0.1, 0.2
                ' and 0.3. For example, high shutdown set to 300.0 with all others above it gives
                ' high warning 299.9, low warning 299.8 and low shutdown 299.7.
                Case "NumUpDwn_Cnfg_GnHVltShd"

                    'Set the high limit shutdown's track bar value
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(NumUpDwnVlu * 10)

                    'Check to see if the numeric up down value equals or is lower than the high limit warning limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        'Set the high limit warning limit to one minor decrement below the low limit value
                        NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVlu - 0.1
                    End If

                    'Check to see if the numeric up down value equals or is lower than the low limit warning limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        'Set the low limit warning limit to two minor decrements below the low limit value
                        NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVlu - 0.2
                    End If

                    'Check to see if the numeric up down value equals or is lower than the low limit shutdown limit
                    If NumUpDwnVlu <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        'Set the low limit shutdown limit to three minor decrements below the low limit value
                        NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVlu - 0.3
                    End If

                    'Call the high shutdown limit set function
                    GensVoltLimLblSet(3)

            End Select 'Select Case NumUpDwnNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As System.Object, e As System.EventArgs)

    'Generators - Line to Line Voltage Low Limit track bar
    'Generators - Line to Line Voltage High Warning track bar
    'Generators - Line to Line Voltage High Shutdown track bar
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll

        'Declare the variables
        Dim TrckBr As TrackBar
        Dim TrckBrVlu As Double
        Dim TrckBrNme As String

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the local variables to the sender values
            TrckBr = CType(sender, TrackBar)
            ' The Integer position of the track bar is widened to Double before it is divided by
            ' 10.
            TrckBrVlu = TrckBr.Value
            ' The Select below matches on the control's Name string. Renaming any generator
            ' voltage bar stops its case from running.
            TrckBrNme = TrckBr.Name

            'Set the numeric up down's value and set the other associated items based on which track bar was scrolled
            Select Case TrckBrNme
                ' The bar value is divided by 10 for the box. The assignment raises the box's
                ' ValueChanged when the value differs, and the four-limit ordering is applied only
                ' in that path.
                Case "TrckBr_Cnfg_GnLVltShd"

                    'Set the low voltage limit's numeric up down value
                    NumUpDwn_Cnfg_GnLVltShd.Value = CDec(TrckBrVlu / 10)

                    'Call the low limit set function
                    GensVoltLimLblSet(0)

                ' The low warning box is set from tenths in the same way, for example 3800 gives
                ' 380.0.
                Case "TrckBr_Cnfg_GnLVltWrn"

                    'Set the low voltage warning limit's numeric up down value
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(TrckBrVlu / 10)

                    'Call the low limit set function
                    GensVoltLimLblSet(1)

                ' The high warning box is set from tenths in the same way, for example 4400 gives
                ' 440.0.
                Case "TrckBr_Cnfg_GnHVltWrn"

                    'Set the high voltage warning limit's numeric up down value
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(TrckBrVlu / 10)

                    'Call the high limit set function
                    GensVoltLimLblSet(2)

                ' The high shutdown box is set from tenths in the same way, for example 4600 gives
                ' 460.0.
                Case "TrckBr_Cnfg_GnHVltShd"

                    'Set the high voltage shutdown limit's numeric up down value
                    NumUpDwn_Cnfg_GnHVltShd.Value = CDec(TrckBrVlu / 10)

                    'Call the high shutdown limit set function
                    GensVoltLimLblSet(3)

            End Select 'Select Case TrckBrNme

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As System.Object, e As System.EventArgs)

    'Generators - Voltage Fail Timer numeric up down
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged

        'Check to see if all events are enabled
        If AllEvntEnb = True Then

            'Set the track bar value to the numeric up down value
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)

            'Set the overview associated generator voltage fail timer numeric up down value to the current numeric up down
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value

        End If 'If AllEvntEnb = True Then

    End Sub 'Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged

#End Region 'NUMERIC_UP_DOWN

#End Region 'USER_PAGE_SETUP

End Class 'Partial Public Class MainFrm_D700MK2
End Namespace
