' Declares, as one part of a partial form class, the Windows Forms controls the form exposes:
' labels, table layout panels, a data grid view, two buttons and a tooltip. Each is a Friend
' WithEvents field, so code anywhere in the same assembly can read or replace it. Any method of
' this class with a Handles clause naming one of these fields stays attached to whatever control
' the field currently holds. Every field starts as Nothing, and nothing here creates a control or
' adds it to the form, so each must be assigned before it is used.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the field is WithEvents, assigning it a different Label detaches Handles-bound
    ''' methods from the old control and attaches them to the new one, and assigning Nothing
    ''' detaches them entirely.
    ''' </summary>
    Friend WithEvents Lbl_Gen_Val_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_FrqNCur As System.Windows.Forms.Label
    ''' <summary>
    ''' The order of these declarations has no effect on where controls appear, on tab order or on
    ''' z-order; those follow the order and cells in which controls are added to their parent's
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents TblLytPnl_Gen_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Cap_OilTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_EngTemp As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_EngTemp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_F_EngTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Val_C_EngTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_OilPrs As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_OilPrs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_Psi_OilPrs As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Val_Bar_OilPrs As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_EngSpd As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_EngSpd As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_Rpm_EngSpd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_FlLvl As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_FLvl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_Prc_FlLvl As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_BatV As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_BatV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_V_BatV As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_OilTemp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_F_OilTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Val_C_OilTemp As System.Windows.Forms.Label
    ''' <summary>
    ''' The IN1 to IN8 labels form three sets of eight, with No, Fnc and Val in their names, plus
    ''' three Cap labels. Within each set, the declaration order does not follow the input number,
    ''' so code that walks these fields should match them by name.
    ''' </summary>
    Friend WithEvents TblLytPnl_AnIN_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_AnIN_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_No_IN8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Fnc_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val_IN8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Reading properties of this grid, or of any other field here, while it is still Nothing
    ''' throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' WithEvents allows a method to bind to this button's Click event through a Handles clause
    ''' instead of an explicit AddHandler call.
    ''' </summary>
    Friend WithEvents Btn_Scd_Evnt_Write As System.Windows.Forms.Button
    Friend WithEvents Btn_Scd_Evnt_Read As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip can serve many controls because its text is set per control through SetToolTip,
    ''' so this single field does not limit how many controls get tips.
    ''' </summary>
    Friend WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
    Friend WithEvents Lbl_Harm_Cap_Chn As System.Windows.Forms.Label

End Class
End Namespace
