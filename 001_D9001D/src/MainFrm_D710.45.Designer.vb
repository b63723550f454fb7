Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    Friend WithEvents nmUpDown_MainsActivePowerRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MainsActivePowerRate As System.Windows.Forms.TrackBar
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedPowerFactorDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedPowerFactorDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedPowerFactorIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedPowerFactorIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents chkBx_PowerExportEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedPowerFactorPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedPowerFactorPGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedkWPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedkWPGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedPowerFactorGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedPowerFactorGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedkWDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedkWDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedkWIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedkWIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FixedkWGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FixedkWGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ExportedPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_ExportedPower As System.Windows.Forms.TrackBar
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents TbPg_G59Protections As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchG59Protections As System.Windows.Forms.GroupBox
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_VectorShiftLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_VectorShiftLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_RoCoFLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_RoCoFLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ReversePowerLimit As System.Windows.Forms.NumericUpDown
End Class
End Namespace
