' Defines part of the main window: control fields for configuration pages, two form-owned timers,
' and the form's shutdown behaviour. When the form closes, it returns the user to the connection
' form. When it is disposed, it stops the SCADA work and then both timers. It also adds an
' extended window style so the window's many controls repaint with less flicker.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these WithEvents means any Handles clause on one of these controls is bound
    ''' whenever the field is assigned. Each field holds Nothing until then.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.Label
    Friend WithEvents ChckBx_CanDisECMSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_SpeedTggl_J1939 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_Cnfg_FMIMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FMIMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FMIMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SPNMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SPNMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SPNMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_MdbMstrAct As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_RS232 As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DevCnfgRmtBattery As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_RmtBatt1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cntrs_Cnt_No20 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumptionEcu_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumptionEcu_Val As System.Windows.Forms.Label
    ''' <summary>
    ''' Both timers are created when the form is constructed, so the Disposed handler can always
    ''' call Stop on them, even if they never started. They are Public so code outside the form can
    ''' start or stop them.
    ''' </summary>
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Each cleanup step has its own Try, so a failure in one does not skip the others. The order
    ''' is SCADA first, then polling, then delay. Errors are shown in a message box rather than
    ''' rethrown during disposal.
    ''' </summary>
    Private Sub MainFrmm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try

            ScadaStop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try

            PollingTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try

            DelayTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams
            cp = MyBase.CreateParams
            ' Or-ing in &H2000000, the Win32 WS_EX_COMPOSITED flag, makes Windows paint the form
            ' and its children double-buffered. The flags already set by the base class are kept.
            cp.ExStyle = (cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Nothing here sets e.Cancel, so the close always proceeds. My.Forms supplies the default
    ''' instance of the connection form, creating it if needed, and that form is shown again. Its
    ''' _FormShowEnable field is set to False.
    ''' </summary>
    Private Sub MainFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.frmMainConnection.Visible = True

        My.Forms.frmMainConnection._FormShowEnable = False

    End Sub
End Class
End Namespace
