' Forwards combo box selection and visibility changes on this form to per-group enable-status
' routines for the ColdLoadB, ColdLoadC, UnderFeq, UnderFeqB, UnderFeqC, VoltProtec and
' VoltProtecB setting groups. Every SelectedIndexChanged handler passes its box's SelectedIndex
' through unchanged, so the receiving routine gets -1 when no item is selected. Every
' VisibleChanged handler passes a fixed 0 while its box is hidden and the current SelectedIndex
' once it is shown. No handler keeps state between calls, and each reads only its own combo box.
' Each wraps its single call in a Try block whose message box is gated by a local flag fixed at
' False, so exceptions from the routines are dropped without a trace.
Imports System.Windows.Forms.DataVisualization.Charting
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32.SafeHandles
Imports System.Management
Imports System.Security.Cryptography
Imports System.Math
Imports AxWMPLib
Imports System.Data.SqlClient


Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visibility handler for group box 1 of ColdLoadB. It targets the _Fnc routine, while the
    ''' selection handlers below target _Sta routines, so a group can be driven through two
    ''' different entry points depending on which event fired.
    ''' </summary>
    Private Sub ComboBox84_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox84.VisibleChanged
        Try
            ' Visible reads False when the box itself is hidden and also when any control
            ' containing it is hidden, so both situations take this branch.
            If ComboBox84.Visible = False Then
                ' While hidden, the stored selection is ignored and 0 is sent. For example, a box
                ' holding index 3 still sends 0 here.
                Call ChngEnableCompColdLoadB_GrpBx1_Fnc(0)  'Chng "ComboBox84_VisibleChanged()" EnableStatus
            Else
                ' Shown again, the live index goes through as it stands: 2 for the third item, or
                ' -1 if nothing is selected.
                Call ChngEnableCompColdLoadB_GrpBx1_Fnc(ComboBox84.SelectedIndex)   'Chng "ComboBox84_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            ' This flag is a local reset to False on every run, so the MessageBox below never
            ' appears and any exception from the call is caught and discarded. Setting it to True
            ' would show the method path and exception text under the MsgBxPrgTitleStr caption.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox84_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection handler that feeds ColdLoadB group box 2 through its _Sta routine; ComboBox87
    ''' further down feeds the same group box through _Fnc. SelectedIndexChanged is also raised when
    ''' code assigns SelectedIndex, so settings loaded into ComboBox77 programmatically reach this
    ''' routine as well.
    ''' </summary>
    Private Sub ComboBox77_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox77.SelectedIndexChanged
        Try
            ' The -1 start value is overwritten on the next line. The routine still receives -1
            ' whenever ComboBox77 has no selected item, for example after its items are cleared.
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox77.SelectedIndex
            ' The call sits inside the Try, so an exception thrown by the routine stops here
            ' instead of reaching the WinForms event dispatch.
            Call ChngEnableCompColdLoadB_GrpBx2_Sta(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox77_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' Same switched-off error report as above; a failure simply ends the handler.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox77_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox87 drives the _Fnc routine for ColdLoadB group box 2, the counterpart
    ''' of ComboBox77's selection handler.
    ''' </summary>
    Private Sub ComboBox87_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox87.VisibleChanged
        Try
            ' Hidden, whether directly or through a container: 0 is sent no matter which item
            ' ComboBox87 holds.
            If ComboBox87.Visible = False Then
                Call ChngEnableCompColdLoadB_GrpBx2_Fnc(0)  'Chng "ComboBox87_VisibleChanged()" EnableStatus
            Else
                ' Shown: the current index is sent unchanged, including -1 for an empty selection.
                Call ChngEnableCompColdLoadB_GrpBx2_Fnc(ComboBox87.SelectedIndex)   'Chng "ComboBox87_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            ' The error message is off by construction, so any exception ends the handler quietly.
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox87_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox76 feeds ColdLoadB group box 3 through its _Sta routine; ComboBox90
    ''' handles the visibility side of the same group box.
    ''' </summary>
    Private Sub ComboBox76_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox76.SelectedIndexChanged
        Try
            ' Holds the index only for the call. Choosing the first item sends 0, and choosing the
            ' second sends 1.
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox76.SelectedIndex
            Call ChngEnableCompColdLoadB_GrpBx3_Sta(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox76_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' Exceptions are swallowed here because the flag is always False.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox76_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox90 feeds ColdLoadB group box 3 through its _Fnc routine. Visibility is
    ''' checked first, and the selection matters only when the box is shown.
    ''' </summary>
    Private Sub ComboBox90_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox90.VisibleChanged
        Try
            ' Worked case: ComboBox90 hidden with item 1 selected sends 0. Shown again with item 1
            ' still selected, it sends 1.
            If ComboBox90.Visible = False Then
                Call ChngEnableCompColdLoadB_GrpBx3_Fnc(0)  'Chng "ComboBox90_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadB_GrpBx3_Fnc(ComboBox90.SelectedIndex)   'Chng "ComboBox90_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            ' Error display is disabled by the fixed False flag.
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox90_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox71 feeds ColdLoadB group box 4 through _Sta; its visibility partner is
    ''' ComboBox93.
    ''' </summary>
    Private Sub ComboBox71_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox71.SelectedIndexChanged
        Try
            ' Replaced at once by the box's own index, which is -1 when nothing is chosen.
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox71.SelectedIndex
            Call ChngEnableCompColdLoadB_GrpBx4_Sta(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox71_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' The catch only suppresses the exception; no state is rolled back, so whatever the
            ' routine changed before failing stays changed.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox71_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox93 feeds ColdLoadB group box 4 through _Fnc.
    ''' </summary>
    Private Sub ComboBox93_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox93.VisibleChanged
        Try
            ' Hidden sends 0 and shown sends SelectedIndex, the same rule as the other visibility
            ' handlers.
            If ComboBox93.Visible = False Then
                Call ChngEnableCompColdLoadB_GrpBx4_Fnc(0)  'Chng "ComboBox93_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadB_GrpBx4_Fnc(ComboBox93.SelectedIndex)   'Chng "ComboBox93_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            ' The exception is discarded because the flag is fixed at False.
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox93_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox149 feeds ColdLoadB group box 5 through _Sta, the highest ColdLoadB
    ''' group box handled here.
    ''' </summary>
    Private Sub ComboBox149_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox149.SelectedIndexChanged
        Try
            Dim Grp5CmbBxHiLoItemNo As Integer = -1
            Grp5CmbBxHiLoItemNo = ComboBox149.SelectedIndex
            ' The raw index is passed as it stands, so any range check on -1 or on out-of-list
            ' values is left to the routine.
            Call ChngEnableCompColdLoadB_GrpBx5_Sta(Grp5CmbBxHiLoItemNo)        'Chng "ComboBox149_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox149_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox141 feeds ColdLoadB group box 5 through _Fnc.
    ''' </summary>
    Private Sub ComboBox141_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox141.VisibleChanged
        Try
            ' A hidden container also makes this read False, so hiding the whole panel sends 0 as
            ' well.
            If ComboBox141.Visible = False Then
                Call ChngEnableCompColdLoadB_GrpBx5_Fnc(0)  'Chng "ComboBox141_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadB_GrpBx5_Fnc(ComboBox141.SelectedIndex)   'Chng "ComboBox141_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox141_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The ColdLoadC handlers start here and follow the same pattern as ColdLoadB. ComboBox82's
    ''' selection feeds group box 1 through _Sta, and ComboBox85 covers the visibility side of that
    ''' group box.
    ''' </summary>
    Private Sub ComboBox82_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox82.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox82.SelectedIndex
            ' Passes -1 when ComboBox82 is emptied or its selection is cleared in code.
            Call ChngEnableCompColdLoadC_GrpBx1_Sta(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox82_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox82_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox85 feeds ColdLoadC group box 1 through _Fnc.
    ''' </summary>
    Private Sub ComboBox85_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox85.VisibleChanged
        Try
            ' Hidden: 0 is sent regardless of ComboBox85's selection.
            If ComboBox85.Visible = False Then
                Call ChngEnableCompColdLoadC_GrpBx1_Fnc(0)  'Chng "ComboBox85_VisibleChanged()" EnableStatus
            Else
                ' Shown: the live selection is sent, for example 1 for the second item.
                Call ChngEnableCompColdLoadC_GrpBx1_Fnc(ComboBox85.SelectedIndex)   'Chng "ComboBox85_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox85_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox81 feeds ColdLoadC group box 2 through _Sta; ComboBox88 covers its
    ''' visibility.
    ''' </summary>
    Private Sub ComboBox81_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox81.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox81.SelectedIndex
            Call ChngEnableCompColdLoadC_GrpBx2_Sta(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox81_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox81_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox88 feeds ColdLoadC group box 2 through _Fnc.
    ''' </summary>
    Private Sub ComboBox88_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox88.VisibleChanged
        Try
            ' Hidden sends 0, so the routine cannot tell a hidden box from one showing its first
            ' item.
            If ComboBox88.Visible = False Then
                Call ChngEnableCompColdLoadC_GrpBx2_Fnc(0)  'Chng "ComboBox88_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadC_GrpBx2_Fnc(ComboBox88.SelectedIndex)   'Chng "ComboBox88_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox88_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox80 feeds ColdLoadC group box 3 through _Sta; ComboBox91 covers its
    ''' visibility.
    ''' </summary>
    Private Sub ComboBox80_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox80.SelectedIndexChanged
        Try
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox80.SelectedIndex
            ' Runs for user picks and code-driven index changes alike.
            Call ChngEnableCompColdLoadC_GrpBx3_Sta(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox80_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox80_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox91 feeds ColdLoadC group box 3 through _Fnc.
    ''' </summary>
    Private Sub ComboBox91_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox91.VisibleChanged
        Try
            If ComboBox91.Visible = False Then
                Call ChngEnableCompColdLoadC_GrpBx3_Fnc(0)  'Chng "ComboBox91_VisibleChanged()" EnableStatus
            Else
                ' Shown: the current index is sent unchanged, -1 included.
                Call ChngEnableCompColdLoadC_GrpBx3_Fnc(ComboBox91.SelectedIndex)   'Chng "ComboBox91_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox91_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox79 feeds ColdLoadC group box 4 through _Sta; ComboBox94 covers its
    ''' visibility.
    ''' </summary>
    Private Sub ComboBox79_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox79.SelectedIndexChanged
        Try
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox79.SelectedIndex
            Call ChngEnableCompColdLoadC_GrpBx4_Sta(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox79_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' Exceptions are dropped silently because the flag is always False.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox79_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox94 feeds ColdLoadC group box 4 through _Fnc.
    ''' </summary>
    Private Sub ComboBox94_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox94.VisibleChanged
        Try
            ' Worked case: ComboBox94 hidden with index 2 selected sends 0; shown again, it sends
            ' 2.
            If ComboBox94.Visible = False Then
                Call ChngEnableCompColdLoadC_GrpBx4_Fnc(0)  'Chng "ComboBox94_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadC_GrpBx4_Fnc(ComboBox94.SelectedIndex)   'Chng "ComboBox94_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox94_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox151 feeds ColdLoadC group box 5 through _Sta; ComboBox150 covers its
    ''' visibility.
    ''' </summary>
    Private Sub ComboBox151_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox151.SelectedIndexChanged
        Try
            Dim Grp5CmbBxHiLoItemNo As Integer = -1
            Grp5CmbBxHiLoItemNo = ComboBox151.SelectedIndex
            Call ChngEnableCompColdLoadC_GrpBx5_Sta(Grp5CmbBxHiLoItemNo)        'Chng "ComboBox151_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox151_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Visibility of ComboBox150 feeds ColdLoadC group box 5 through _Fnc, the last visibility
    ''' handler here.
    ''' </summary>
    Private Sub ComboBox150_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox150.VisibleChanged
        Try
            If ComboBox150.Visible = False Then
                Call ChngEnableCompColdLoadC_GrpBx5_Fnc(0)  'Chng "ComboBox150_VisibleChanged()" EnableStatus
            Else
                Call ChngEnableCompColdLoadC_GrpBx5_Fnc(ComboBox150.SelectedIndex)   'Chng "ComboBox150_VisibleChanged()" EnableStatus
            End If
        Catch ex As Exception
            ' Same suppressed error report as the other handlers.
            Dim ErrMsgbxShowSub As Boolean = False                    '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox150_VisibleChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The UnderFeq handlers start here. These groups are reached only through
    ''' SelectedIndexChanged, and their routines have no _Sta or _Fnc suffix. ComboBox100 feeds
    ''' group box 1.
    ''' </summary>
    Private Sub ComboBox100_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox100.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox100.SelectedIndex
            ' The index is forwarded unchanged, so choosing the third item sends 2 and an empty
            ' selection sends -1.
            Call ChngEnableCompUnderFeq_GrpBx1(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox100_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox100_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox101 feeds UnderFeq group box 2.
    ''' </summary>
    Private Sub ComboBox101_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox101.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox101.SelectedIndex
            Call ChngEnableCompUnderFeq_GrpBx2(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox101_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox101_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox153 feeds UnderFeq group box 3.
    ''' </summary>
    Private Sub ComboBox153_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox153.SelectedIndexChanged
        Try
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox153.SelectedIndex
            Call ChngEnableCompUnderFeq_GrpBx3(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox153_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' Error display is off, so a failing routine leaves no visible sign.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox153_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox152 feeds UnderFeq group box 4, the last UnderFeq group box handled.
    ''' </summary>
    Private Sub ComboBox152_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox152.SelectedIndexChanged
        Try
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox152.SelectedIndex
            Call ChngEnableCompUnderFeq_GrpBx4(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox152_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox152_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The UnderFeqB handlers follow the same selection-only pattern; ComboBox105 feeds group box
    ''' 1.
    ''' </summary>
    Private Sub ComboBox105_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox105.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox105.SelectedIndex
            ' Receives -1 if ComboBox105 has no item selected.
            Call ChngEnableCompUnderFeqB_GrpBx1(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox105_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox105_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox103 feeds UnderFeqB group box 2.
    ''' </summary>
    Private Sub ComboBox103_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox103.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox103.SelectedIndex
            Call ChngEnableCompUnderFeqB_GrpBx2(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox103_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox103_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox155 feeds UnderFeqB group box 3.
    ''' </summary>
    Private Sub ComboBox155_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox155.SelectedIndexChanged
        Try
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox155.SelectedIndex
            Call ChngEnableCompUnderFeqB_GrpBx3(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox155_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox155_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox154 feeds UnderFeqB group box 4.
    ''' </summary>
    Private Sub ComboBox154_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox154.SelectedIndexChanged
        Try
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox154.SelectedIndex
            Call ChngEnableCompUnderFeqB_GrpBx4(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox154_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' The exception is caught and discarded because the flag is fixed at False.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox154_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The UnderFeqC handlers use the same selection-only pattern; ComboBox109 feeds group box 1.
    ''' </summary>
    Private Sub ComboBox109_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox109.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox109.SelectedIndex
            Call ChngEnableCompUnderFeqC_GrpBx1(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox109_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox109_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox107 feeds UnderFeqC group box 2.
    ''' </summary>
    Private Sub ComboBox107_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox107.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox107.SelectedIndex
            ' The index is passed unchanged; for example, the second item sends 1.
            Call ChngEnableCompUnderFeqC_GrpBx2(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox107_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox107_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox157 feeds UnderFeqC group box 3.
    ''' </summary>
    Private Sub ComboBox157_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox157.SelectedIndexChanged
        Try
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox157.SelectedIndex
            Call ChngEnableCompUnderFeqC_GrpBx3(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox157_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox157_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox156 feeds UnderFeqC group box 4.
    ''' </summary>
    Private Sub ComboBox156_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox156.SelectedIndexChanged
        Try
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox156.SelectedIndex
            Call ChngEnableCompUnderFeqC_GrpBx4(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox156_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox156_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The VoltProtec handlers start here, also selection-only; ComboBox114 feeds group box 1.
    ''' </summary>
    Private Sub ComboBox114_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox114.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox114.SelectedIndex
            ' Sent as it stands, with -1 possible when the box has no selection.
            Call ChngEnableCompVoltProtec_GrpBx1(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox114_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox114_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox116 feeds VoltProtec group box 2.
    ''' </summary>
    Private Sub ComboBox116_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox116.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox116.SelectedIndex
            Call ChngEnableCompVoltProtec_GrpBx2(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox116_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox116_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox118 feeds VoltProtec group box 3.
    ''' </summary>
    Private Sub ComboBox118_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox118.SelectedIndexChanged
        Try
            Dim Grp3CmbBxHiLoItemNo As Integer = -1
            Grp3CmbBxHiLoItemNo = ComboBox118.SelectedIndex
            Call ChngEnableCompVoltProtec_GrpBx3(Grp3CmbBxHiLoItemNo)        'Chng "ComboBox118_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox118_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox120 feeds VoltProtec group box 4.
    ''' </summary>
    Private Sub ComboBox120_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox120.SelectedIndexChanged
        Try
            Dim Grp4CmbBxHiLoItemNo As Integer = -1
            Grp4CmbBxHiLoItemNo = ComboBox120.SelectedIndex
            Call ChngEnableCompVoltProtec_GrpBx4(Grp4CmbBxHiLoItemNo)        'Chng "ComboBox120_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' The local flag is always False, so no message box is shown for a failure.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox120_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The VoltProtecB handlers follow; ComboBox136 feeds group box 1.
    ''' </summary>
    Private Sub ComboBox136_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox136.SelectedIndexChanged
        Try
            Dim Grp1CmbBxHiLoItemNo As Integer = -1
            Grp1CmbBxHiLoItemNo = ComboBox136.SelectedIndex
            Call ChngEnableCompVoltProtecB_GrpBx1(Grp1CmbBxHiLoItemNo)        'Chng "ComboBox136_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox136_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Selection in ComboBox132 feeds VoltProtecB group box 2, the last handler here.
    ''' </summary>
    Private Sub ComboBox132_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox132.SelectedIndexChanged
        Try
            Dim Grp2CmbBxHiLoItemNo As Integer = -1
            Grp2CmbBxHiLoItemNo = ComboBox132.SelectedIndex
            ' Also raised when code sets ComboBox132's SelectedIndex, so programmatic loads reach
            ' the routine too.
            Call ChngEnableCompVoltProtecB_GrpBx2(Grp2CmbBxHiLoItemNo)        'Chng "ComboBox132_SelectedIndexChanged()" EnableStatus   
        Catch ex As Exception
            ' Any exception from the routine is caught and discarded without a message.
            Dim ErrMsgbxShowSub As Boolean = False                     '<== Show Error MsgBx 
            If ErrMsgbxShowSub = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox132_SelectedIndexChanged()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
