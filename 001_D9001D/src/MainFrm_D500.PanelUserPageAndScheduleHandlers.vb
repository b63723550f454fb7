' Handles the front-panel buttons and the configuration controls of the main form. Each panel
' button changes its background image on press and release according to one entry of DevLedSts.
' When SimButEnb is True, a click also passes a fixed code to PrepareSimButton. The
' second-user-page combo boxes copy their selection into UsrPgPrmIxBuf, the matching My.Settings
' property and SetUsrPgSdwLblIx. The schedule buttons tick or clear all 24 rows of one day's
' checked list, and each numeric box is kept in step with a track bar, mostly at ten track-bar
' steps per unit. Every configuration handler does nothing while AllEvntEnb is False.
Imports System.IO.Ports
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Windows.Forms.DataVisualization
Imports D9001D
Imports Microsoft.VisualBasic.FileIO
Imports D9001D.MainFrm_D500


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits Form

#Region "Capacitor bank"
    ''' <summary>
    ''' On release, the image is chosen from two status entries. A nonzero discharging entry shows
    ''' image 4. Otherwise the charge entry shows image 0 when it is zero and image 2 when it is
    ''' set.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        ' Any exception is swallowed, for example an index outside DevLedSts or MCBBtnImg, and the
        ' button then keeps its previous image. The other image handlers below follow the same
        ' rule.
        Try
            Dim BitBuf = 0
            Dim BitBuf2 = 0
            BitBuf = DevLedSts(12)      'ChargeConn
            BitBuf2 = DevLedSts(14)     'Discharging
            ' This entry is tested first, so discharging overrides the charge state. If both
            ' entries are nonzero, the button still gets image 4.
            If BitBuf2 <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If BitBuf = 0 Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "GC button"

    ''' <summary>
    ''' Code 32 goes to PrepareSimButton only while SimButEnb is True. Otherwise the click changes
    ''' nothing beyond the images set by the mouse handlers.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = True Then
            PrepareSimButton(32)
        End If

    End Sub

    ''' <summary>
    ''' All status-driven buttons here use the same image index pattern. MouseDown uses an odd
    ''' index: 1 when the status entry is zero, 3 when it is set. MouseUp uses the even partner, 0
    ''' or 2. The button therefore looks pressed only while the mouse is held, and the lit or unlit
    ''' look follows the status read at that moment.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(7)           'GCLock
            If BitBuf = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The status entry is read again instead of reusing the MouseDown value, so a change during
    ''' the press shows up on release.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(7)           'GCLock
            If BitBuf = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Test button"

    ''' <summary>
    ''' Code 8 is forwarded only while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = True Then
            PrepareSimButton(8)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(8) chooses between TestBtnImg 1 and 3 for the pressed look.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(8)           'Test mode
            If BitBuf = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On release, the same entry chooses TestBtnImg 0 or 2.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(8)           'Test mode
            If BitBuf = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Auto button"

    ''' <summary>
    ''' Code 4 is forwarded only while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = True Then
            PrepareSimButton(4)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(10) chooses between AutoBtnImg 1 and 3, following the pressed pattern above.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(10)      'Auto mode
            If BitBuf = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On release, the same entry chooses AutoBtnImg 0 or 2.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(10)      'Auto mode
            If BitBuf = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Stop button"

    ''' <summary>
    ''' Code 1 is forwarded only while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = True Then
            PrepareSimButton(1)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(11) chooses between StopBtnImg 1 and 3 while the button is held.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(11)      'Stop
            If BitBuf = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On release, the same entry chooses StopBtnImg 0 or 2.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(11)      'Stop
            If BitBuf = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Run button"

    ''' <summary>
    ''' Code 18 is forwarded only while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = True Then
            PrepareSimButton(18)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(9) chooses between RunBtnImg 1 and 3 while the button is held.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(9)           'Run
            If BitBuf = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On release, the same entry chooses RunBtnImg 0 or 2.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim BitBuf = 0
            BitBuf = DevLedSts(9)           'Run
            If BitBuf = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Man button"

    ''' <summary>
    ''' Besides SimButEnb, DeviceType must equal 1. For any other device type the click sends
    ''' nothing.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Man.Click
        If SimButEnb = True Then
            If DeviceType = 1 Then
                PrepareSimButton(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' No device status is read here. BitBuf stays 0, so a press always shows ManBtnImg(1).
    ''' </summary>
    Private Sub Btn_Pnl_Man_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Try
            Dim BitBuf = 0
            If BitBuf = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For the same reason, a release always shows ManBtnImg(0).
    ''' </summary>
    Private Sub Btn_Pnl_Man_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Try
            Dim BitBuf = 0
            If BitBuf = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Second User Page"

    ''' <summary>
    ''' Each of the twelve combo handlers stores its selection in the buffer slot one below its own
    ''' number, so Prm1 writes slot 0. It mirrors the value into the setting with the same number,
    ''' then passes the slot and the index to SetUsrPgSdwLblIx. A cleared combo box has
    ''' SelectedIndex -1, and that value is stored and passed on unchanged. A change made while
    ''' AllEvntEnb is False leaves the buffer and the setting untouched.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    ''' <summary>
    ''' Slot 1 goes with setting UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 goes with setting UsrPgPrmIx3.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    ''' <summary>
    ''' Slot 4 goes with setting UsrPgPrmIx5.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub
    ''' <summary>
    ''' Slot 7 goes with setting UsrPgPrmIx8.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub
    ''' <summary>
    ''' This is the last slot, 11, with UsrPgPrmIx12, so UsrPgPrmIxBuf must hold at least 12
    ''' elements.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' Rows 0 through 23 are ticked. The list must hold at least 24 items, because SetItemChecked
    ''' throws for an index past the end and nothing here catches it. Rows after 23 are left as they
    ''' are.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Clears the same 24 rows of the Monday list; the same item-count rule applies.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Tuesday list follows the same 24-row rule as Monday.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Wednesday list needs at least 24 items, or the loop throws partway and leaves the
    ''' earlier rows already ticked.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Thursday list is handled the same way, rows 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Friday list is handled the same way, rows 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Saturday list is handled the same way, rows 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Sunday list is handled the same way. Its Off handler below is the last of the fourteen
    ''' schedule buttons.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ForBuf, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb Then
            Dim ForBuf = 0
            For ForBuf = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ForBuf, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The box that changed is recognised by its Name, so a renamed control matches no case and its
    ''' track bar stops following. The track bars hold tenths as integers: a box value of 230.5 sets
    ''' the track bar to 2305.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, _
        NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwnBuf As NumericUpDown = sender
            Dim NumBuf = Convert.ToDouble(NumUpDwnBuf.Value)
            Dim NumStr As String = NumUpDwnBuf.Name
            Select Case NumStr
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' The track bar's Minimum and Maximum must cover ten times the box's range,
                    ' since assigning a value outside them throws and no Try surrounds this
                    ' handler.
                    TrckBr_Cnfg_MnLVltLim.Value = NumBuf * 10
                    ' Keeps the low limit strictly below the high one. With high at 239.5 and a
                    ' new low of 240.0, high becomes 240.1. That assignment raises ValueChanged
                    ' and runs the high branch, where 240.1 is above 240.0, so the chain stops.
                    If NumBuf >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = NumBuf + 0.1
                    End If
                    ' Label index 2 is refreshed here and by the drop controls, so it depends on
                    ' the low limit as well as on the drop value.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = NumBuf * 10
                    ' This is the mirror of the rule above. A new high of 230.0 with low at 230.0
                    ' pushes low down to 229.9, which re-enters through the low branch and stops
                    ' because 229.9 is below 230.0.
                    If NumBuf <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = NumBuf - 0.1
                    End If
                    MainsVoltLimLblSet(1)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' A track-bar value of 2305 sets the box to 230.5. When that changes the box, its ValueChanged
    ''' handler above writes the track bar again and applies the low/high ordering, so the labels
    ''' get refreshed twice for one scroll. A programmatic TrackBar.Value assignment raises no
    ''' Scroll, so the loop ends there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, _
        TrckBr_Cnfg_MnLVltLim.Scroll
        If AllEvntEnb Then
            Dim TrckBrBuf As TrackBar = sender
            Dim NumBuf As Double = TrckBrBuf.Value
            Dim NumStr As String = TrckBrBuf.Name
            Select Case NumStr
                Case "TrckBr_Cnfg_MnLVltLim"
                    NumUpDwn_Cnfg_MnLVltLim.Value = NumBuf / 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = NumBuf / 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same tenths scale: 12.5 in the box becomes 125 on the track bar, and label 2 is
    ''' refreshed with it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    ''' <summary>
    ''' Dividing by 10D gives a Decimal, so 125 becomes exactly 12.5 in the box with no Double
    ''' rounding.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltDrp.Value = TrckBr_Cnfg_MnVltDrp.Value / 10D
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The box and the track bar share one scale here, not tenths. The value is also copied into
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, whose range must include it or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub
    ''' <summary>
    ''' A scroll sets the main box, whose ValueChanged repeats both copies with the same number.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the voltage-limit pattern applied to frequency, in tenths: 50.0 becomes 500. The
    ''' limits are kept 0.1 apart, so a new low of 50.5 against a high of 50.5 lifts the high to
    ''' 50.6. Only labels 0 and 1 are refreshed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, _
        NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwnBuf As NumericUpDown = sender
            Dim NumBuf = Convert.ToDouble(NumUpDwnBuf.Value)
            Dim NumStr As String = NumUpDwnBuf.Name
            Select Case NumStr
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = NumBuf * 10
                    If NumBuf >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then
                        NumUpDwn_Cnfg_FrqHLim.Value = NumBuf + 0.1
                    End If
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = NumBuf * 10
                    If NumBuf <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then
                        NumUpDwn_Cnfg_FrqLLim.Value = NumBuf - 0.1
                    End If
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' A track-bar value of 495 sets the box to 49.5. The box's ValueChanged then enforces the
    ''' low/high ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, _
        TrckBr_Cnfg_FrqHLim.Scroll
        If AllEvntEnb Then
            Dim TrckBrBuf As TrackBar = sender
            Dim NumBuf As Double = TrckBrBuf.Value
            Dim NumStr As String = TrckBrBuf.Name
            Select Case NumStr
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = NumBuf / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = NumBuf / 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Box and track bar map one to one, and the value is mirrored into NumUpDwn_Cnfg_MnFrqFl_Tmr.
    ''' A fractional box value is rounded when converted to the track bar's integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Both boxes get the track-bar value directly. The first assignment also fires the handler
    ''' above, which writes the same values again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The web refresh pair maps one to one. No label or other state is touched.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WebRfrsh.Value = NumUpDwn_Cnfg_WebRfrsh.Value
        End If
    End Sub
    ''' <summary>
    ''' Setting the box raises its ValueChanged, which writes the same number back to the track bar.
    ''' That raises no Scroll, so the two handlers cannot loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' The second refresh pair maps one to one, with the same bounce-free round trip as the web
    ''' refresh pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub
    ''' <summary>
    ''' The track-bar value is taken as is, so the box's range must cover the track bar's range.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' The ping period pair maps one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PingPeriod.Value = NumUpDwn_Cnfg_PingPeriod.Value
        End If
    End Sub
    ''' <summary>
    ''' This is the last sync handler. Like the others, it acts only while AllEvntEnb is True.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub
#End Region

End Class
End Namespace
