' Applies the current language to the main form. Each caption is read from languageDict under a
' fixed key and written into a control's Text, a tree node, a combo box entry, a grid column
' header or a chart title. ChangeComponentLanguage walks the menu, both navigation trees, the
' Scada tab pages and then the Configuration tab pages inside one Try block. It needs languageDict
' filled and every referenced control, node, item, column and chart title already created before
' it runs. Lookups happen in source order, so the first exception stops the walk: earlier captions
' are in the new language and later ones keep their old text.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites captions only and never adds or removes nodes, items or columns, so counts and
    ''' positions stay as the designer made them. Each assignment depends only on its key and not on
    ''' the text already shown. Calling the method again after languageDict changes therefore
    ''' replaces exactly the same captions.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' Everything below runs inside this one Try, so a throw from any single lookup or indexer
        ' abandons all remaining assignments. A failing key near the top leaves most of the form
        ' untranslated. A new assignment added after an existing one is skipped whenever an
        ' earlier step fails.
        Try
            '=============================================================================
            'This subrutine changes the componenet language according to the current language
            '=============================================================================
            'MAIN MENU
            Btn_RdFrmDev.Text = languageDict.Item("ReadFromDevice")
            Btn_RdFrmFile.Text = languageDict.Item("LoadFromFile")
            Btn_WrToDev.Text = languageDict.Item("SaveToDevice")
            Btn_WrToFile.Text = languageDict.Item("WriteToFile")

            ' Menu items are reached by direct reference rather than by position, so moving them
            ' within the menu does not affect this code, unlike the tree nodes further down.
            FileToolStripMenuItem.Text = languageDict.Item("File")
            ExitToolStripMenuItem.Text = languageDict.Item("Exit")

            ToolsToolStripMenuItem.Text = languageDict.Item("Tools")
            ' The password parent and its Enable and Disable children each get their own key.
            ' "Enable" is also used later for the CAN and crank-cut checkboxes and for the GSM
            ' enable group box.
            PaswordProtectionTlStrpMnItm.Text = languageDict.Item("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict.Item("Enable")
            DisableTlStrpMnItm.Text = languageDict.Item("Disable")
            BtMdTlStrpMnItm.Text = languageDict.Item("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict.Item("UploadLogo")

            ' Only this menu item's own caption is set here; this method touches no child items of
            ' it.
            LanguageToolStripMenuItem.Text = languageDict.Item("Language")

            HelpToolStripMenuItem.Text = languageDict.Item("Help")
            AboutToolStripMenuItem.Text = languageDict.Item("About")
            UploadLanguageToolStripMenuItem.Text = languageDict.Item("UploadLang")

            ' The two top-level tab pages are named before their trees; the tree captions below do
            ' not depend on the tab text.
            TbPg_ScadaMain.Text = languageDict.Item("Scada")
            TbPg_ConfigMain.Text = languageDict.Item("Configuration")

            ' Scada tree root nodes are addressed by index 0 to 12, so the tree must hold at least
            ' 13 root nodes in exactly this order. TreeNodeCollection throws
            ' ArgumentOutOfRangeException for an index past the end, and that would end the whole
            ' method here. Reordering nodes in the designer without reordering these lines
            ' silently mislabels them.
            TrVw_MainScd.Nodes(0).Text = languageDict.Item("General")
            ' The "Mains" key feeds this node, the configuration tree root at index 2, the General
            ' page group label and the Mains tab page, so changing that one entry renames all
            ' four.
            TrVw_MainScd.Nodes(1).Text = languageDict.Item("Mains")
            TrVw_MainScd.Nodes(2).Text = languageDict.Item("Generators")
            TrVw_MainScd.Nodes(3).Text = languageDict.Item("Engine")
            TrVw_MainScd.Nodes(4).Text = languageDict.Item("DigitalInputs")
            TrVw_MainScd.Nodes(5).Text = languageDict.Item("DigitalOutputs")
            TrVw_MainScd.Nodes(6).Text = languageDict.Item("AnalogInputs")
            TrVw_MainScd.Nodes(7).Text = languageDict.Item("Harmonics")
            TrVw_MainScd.Nodes(8).Text = languageDict.Item("Alarms")
            TrVw_MainScd.Nodes(9).Text = languageDict.Item("Counters")
            TrVw_MainScd.Nodes(10).Text = languageDict.Item("EventLog")
            TrVw_MainScd.Nodes(11).Text = languageDict.Item("UserPage")
            TrVw_MainScd.Nodes(12).Text = languageDict.Item("UserOutputs")


            ' The configuration tree uses two-level indexing: Nodes(r).Nodes(c) needs root r to
            ' exist with at least c+1 children. Eight roots are used (0 to 7), with child counts
            ' 8, 10, 5, 12, 3, 1, 1 and 4. Changing the tree's shape means changing these indices
            ' together.
            TrVw_MainConfig.Nodes(0).Text = languageDict.Item("Module")
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict.Item("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict.Item("Screen")
            ' "Options" and "Timers" appear under several roots (module, generator, mains,
            ' engine), so those children share one translation. Each child still needs its own
            ' line because nodes are addressed individually.
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict.Item("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict.Item("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict.Item("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict.Item("Time")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict.Item("DataLogging")

            ' Root 1 takes the singular "Generator" key, while the Scada tree node at index 2 uses
            ' "Generators", so the two are translated independently.
            TrVw_MainConfig.Nodes(1).Text = languageDict.Item("Generator")
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict.Item("Topology")
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict.Item("Options")
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict.Item("Display")
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict.Item("Voltage")
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict.Item("Frequency")
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict.Item("Current")
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict.Item("Load")
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict.Item("LoadManagement")
            ' "ContactorBlock" feeds this child and the mains child at Nodes(2).Nodes(4). It also
            ' captions both contactor tab pages and their first group boxes further down.
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict.Item("ContactorBlock")

            TrVw_MainConfig.Nodes(2).Text = languageDict.Item("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict.Item("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict.Item("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict.Item("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict.Item("ContactorBlock")

            ' Root 3 has the longest list, twelve children at indices 0 to 11. An engine subtree
            ' with fewer children would throw at the first missing index and leave everything from
            ' here on untranslated.
            TrVw_MainConfig.Nodes(3).Text = languageDict.Item("Engine")
            TrVw_MainConfig.Nodes(3).Nodes(0).Text = languageDict.Item("Options")
            TrVw_MainConfig.Nodes(3).Nodes(1).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(3).Nodes(2).Text = languageDict.Item("Speed")
            TrVw_MainConfig.Nodes(3).Nodes(3).Text = languageDict.Item("MPU")
            TrVw_MainConfig.Nodes(3).Nodes(4).Text = languageDict.Item("Battery")
            TrVw_MainConfig.Nodes(3).Nodes(5).Text = languageDict.Item("Charge")
            TrVw_MainConfig.Nodes(3).Nodes(6).Text = languageDict.Item("Crank")
            TrVw_MainConfig.Nodes(3).Nodes(7).Text = languageDict.Item("Fuel")
            TrVw_MainConfig.Nodes(3).Nodes(8).Text = languageDict.Item("Coolant")
            TrVw_MainConfig.Nodes(3).Nodes(9).Text = languageDict.Item("Fans")
            TrVw_MainConfig.Nodes(3).Nodes(10).Text = languageDict.Item("Service")
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict.Item("CAN")

            TrVw_MainConfig.Nodes(4).Text = languageDict.Item("AnalogInputs")
            ' The three sender children use the same keys as the sender tab pages further down
            ' ("Sender01" to "Sender03"), so tree and tab captions match.
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict.Item("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict.Item("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict.Item("Sender03")

            TrVw_MainConfig.Nodes(5).Text = languageDict.Item("DigitalInputs")
            ' The parentheses and range are part of the key string. This key differs from
            ' "StandartInputs(0106)" on the Scada input tab and from "Std.Inputs(01-08)" on the
            ' config input tab, so each needs its own dictionary entry.
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict.Item("StandartInputs(01-08)")

            TrVw_MainConfig.Nodes(6).Text = languageDict.Item("DigitalOutputs")
            ' The literal key "StandartOutputs(0103)" is used again for the Scada standard-outputs
            ' tab page, while the config output tab uses "StdOutputs(0103)".
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict.Item("StandartOutputs(0103)")

            ' The four communication children use the same keys ("Basic", "IPSettings", "Email",
            ' "GSM") as the four communication tab pages near the end.
            TrVw_MainConfig.Nodes(7).Text = languageDict.Item("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict.Item("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict.Item("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict.Item("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict.Item("GSM")

            '=====================================================================================
            'TAB PAGES
            '=====================================================================================

            'Scada Tab page
            '==============
            'General
            TbPg_General.Text = languageDict.Item("General")
            ' ToUpperInvariant applies culture-independent casing rules, so the result does not
            ' change with the thread's current culture. For example, an entry "Mains" becomes
            ' "MAINS". The stored entry stays in mixed case for the other places that read it.
            Lbl_PnlBtn_Mains.Text = languageDict.Item("Mains").ToUpperInvariant
            ' "Genset" is upper-cased only here; the same key reaches the Genset group label and
            ' the CT-location radio button in its stored case.
            Lbl_PnlBtn_Gens.Text = languageDict.Item("Genset").ToUpperInvariant
            Lbl_PnlBtn_Auto.Text = languageDict.Item("Auto").ToUpperInvariant
            ' Unlike its neighbours, this caption is not passed through ToUpperInvariant, so the
            ' panel shows whatever case the "Run_Big" entry holds.
            Lbl_PnlBtn_Run.Text = languageDict.Item("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict.Item("Stop").ToUpperInvariant
            Lbl_PnlBtn_Test.Text = languageDict.Item("Test").ToUpperInvariant

            Lbl_Gnrl_Mains.Text = languageDict.Item("Mains")
            ' The colon is appended in code, so the dictionary holds bare names that other places
            ' reuse without punctuation; for example, an entry "VL1-N" is shown as "VL1-N:". The
            ' same fourteen keys, VL1-N through PFTot, are used again for the genset column below.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict.Item("VL1-N") + ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict.Item("VL2-N") + ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict.Item("VL3-N") + ":"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict.Item("VL1-L2") + ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict.Item("VL2-L3") + ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict.Item("VL3-L1") + ":"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict.Item("IL1-N") + ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict.Item("IL2-N") + ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict.Item("IL3-N") + ":"
            ' "Freq" is a short key, separate from the "Frequency" key used on the detailed Mains
            ' and Generators tabs, so the two can be worded differently.
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict.Item("Freq") + ":"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict.Item("PTot") + ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict.Item("QTot") + ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict.Item("STot") + ":"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict.Item("PFTot") + ":"

            ' The genset column repeats the mains keys with the same colon suffix; only the target
            ' labels differ, so one translation serves both columns.
            Lbl_Gnrl_Gens.Text = languageDict.Item("Genset")
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict.Item("VL1-N") + ":"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict.Item("VL2-N") + ":"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict.Item("VL3-N") + ":"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict.Item("VL1-L2") + ":"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict.Item("VL2-L3") + ":"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict.Item("VL3-L1") + ":"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict.Item("IL1-N") + ":"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict.Item("IL2-N") + ":"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict.Item("IL3-N") + ":"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict.Item("Freq") + ":"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict.Item("PTot") + ":"
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict.Item("QTot") + ":"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict.Item("STot") + ":"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict.Item("PFTot") + ":"

            Lbl_Gnrl_Engn.Text = languageDict.Item("Engine")
            ' The engine summary labels also get a trailing colon. The Engine tab uses the same
            ' "BatteryVoltage", "EngineSpeed", "OilPressure" and "FuelLevel" keys without one.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict.Item("BatteryVoltage") + ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict.Item("EngineSpeed") + ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict.Item("OilPressure") + ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict.Item("EngineTemp") + ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict.Item("OilTemp") + ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict.Item("FuelLevel") + ":"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict.Item("RunHours") + ":"
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict.Item("TotalkWh") + ":"
            ' Three service pairs follow the same pattern, hours then days, for services 1 to 3.
            ' Their abbreviated keys ("HrstoEngSrv1" and so on) are separate from the longer
            ' "HoursToEngineService1" keys on the Counters tab.
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict.Item("HrstoEngSrv1") + ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict.Item("DaytoEngSrv1") + ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict.Item("HrstoEngSrv2") + ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict.Item("DaytoEngSrv2") + ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict.Item("HrstoEngSrv3") + ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict.Item("DaytoEngSrv3") + ":"

            ' The alarm group label gets no colon, unlike the measurement captions above it.
            Lbl_Gnrl_Alrms.Text = languageDict.Item("Alarms")

            'Mains
            TbPg_MainsScd.Text = languageDict.Item("Mains")
            ' Each section caption on the detailed Mains tab has its own descriptive key, while
            ' the four per-section total labels below all read the single "Total" entry.
            Lbl_Mains_Cap_PhtN.Text = languageDict.Item("PhaseToNeutralVoltages")
            Lbl_Mains_Cap_PhtPh.Text = languageDict.Item("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict.Item("Currents")
            Lbl_Mains_Cap_FrqNCur.Text = languageDict.Item("Frequency/NeutralCurrent")
            Lbl_Mains_Nm_Hz_NA.Text = languageDict.Item("Frequency")
            ' The trailing full stop is part of the key "NeutralCurr.". A lookup matches the whole
            ' string, so the dictionary entry must carry the stop too.
            Lbl_Mains_Nm_A_NCur.Text = languageDict.Item("NeutralCurr.")
            Lbl_Mains_Cap_P.Text = languageDict.Item("ActivePower(P)")
            ' "Total" is looked up once per label: four times here and four more on the Generators
            ' tab, always from the same entry.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_Q.Text = languageDict.Item("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_S.Text = languageDict.Item("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_Pf.Text = languageDict.Item("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict.Item("Total")

            'Generators
            TbPg_GenScd.Text = languageDict.Item("Generators")
            ' The Generators tab uses the same fourteen keys in the same order as the Mains tab
            ' above; only the control names change.
            Lbl_Gen_Cap_PhtN.Text = languageDict.Item("PhaseToNeutralVoltages")
            Lbl_Gen_Cap_PhtPh.Text = languageDict.Item("PhaseToPhaseVoltages")
            Lbl_Gen_Cap_Cur.Text = languageDict.Item("Currents")
            Lbl_Gen_Cap_FrqNCur.Text = languageDict.Item("Frequency/NeutralCurrent")
            Lbl_Gen_Nm_Hz_NA.Text = languageDict.Item("Frequency")
            Lbl_Gen_Nm_A_NCur.Text = languageDict.Item("NeutralCurr.")
            Lbl_Gen_Cap_P.Text = languageDict.Item("ActivePower(P)")
            Lbl_Gen_Nm_kW_Tot.Text = languageDict.Item("Total")
            Lbl_Gen_Cap_Q.Text = languageDict.Item("ReactivePower(Q)")
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict.Item("Total")
            Lbl_Gen_Cap_S.Text = languageDict.Item("ApparentPower(S)")
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict.Item("Total")
            Lbl_Gen_Cap_Pf.Text = languageDict.Item("PowerFactor")
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict.Item("Total")

            'Engine
            TbPg_EngineScd.Text = languageDict.Item("Engine")
            ' The Engine tab labels take no colon and use the longer "EngineTemperature" and
            ' "OilTemperature" keys, whereas the General page used "EngineTemp" and "OilTemp".
            Lbl_Engine_Cap_BatV.Text = languageDict.Item("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict.Item("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict.Item("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict.Item("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict.Item("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict.Item("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict.Item("FuelLevel")
            ' "CanopyTemperature" also supplies the event log grid header at column 16.
            Lbl_Engine_Cap_CnpTemp.Text = languageDict.Item("CanopyTemperature")

            'Digital Inputs
            TbPg_DigINScd.Text = languageDict.Item("DigitalInputs")

            'Standart Inputs
            TabPage1.Text = languageDict.Item("StandartInputs(0106)")
            ' Label81, Label80 and Label79 are designer-named column headers. Their captions come
            ' only from here, so renaming them in the designer requires renaming them in this
            ' code.
            Label81.Text = languageDict.Item("InputNumber")
            Label80.Text = languageDict.Item("FunctionName")
            Label79.Text = languageDict.Item("State")
            ' All six input function labels get the same generic "DigitalInput" caption. If other
            ' code writes a specific function name into them, a later call to this method replaces
            ' it again, so the order of the two matters.
            Lbl_Input_fnc_1.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict.Item("DigitalInput")

            'Digital Outputs
            TbPg_DigOUTScd.Text = languageDict.Item("DigitalOutputs")

            'Standart Outputs
            TabPage7.Text = languageDict.Item("StandartOutputs(0103)")
            ' Same pattern as the input page: three designer-named headers, then three outputs
            ' that all receive "DigitalOutput".
            Label347.Text = languageDict.Item("OutputNumber")
            Label346.Text = languageDict.Item("FunctionName")
            Label345.Text = languageDict.Item("State")

            ' As with the inputs, each run of this method resets these three labels to the generic
            ' text, so any per-output names must be written after it.
            Lbl_Output_fnc_1.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict.Item("DigitalOutput")

            'Analog Inputs
            TbPg_AnINScd.Text = languageDict.Item("AnalogInputs")
            ' Both value-column headers, Lbl_AnIN_Cap_Val and Lbl_AnIN_Cap_Val2, read "Value". The
            ' three input-function labels get the generic "InputFunction" text and are reset on
            ' every call.
            Lbl_AnIN_Cap_No.Text = languageDict.Item("Input")
            Lbl_AnIN_Cap_Fnc.Text = languageDict.Item("Function")
            Lbl_AnIN_Cap_Val.Text = languageDict.Item("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict.Item("Value")
            Lbl_AnIN_Fnc_IN1.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict.Item("InputFunction")


            'HARMONICS
            TbPg_HarmScd.Text = languageDict.Item("Harmonics")
            ' The Harmonics tab sets two plain labels before the chart captions.
            Lbl_Harm_Cap_Chn.Text = languageDict.Item("Channel")
            Lbl_ScdHarmChnSlct.Text = languageDict.Item("HarmonicChannelSelection")
            ' Titles(0) and ChartAreas(0) are the first title and first chart area of each Chart.
            ' The chart must already own at least one of each, or the indexer throws and stops the
            ' method. Only the X-axis title is set; the Y-axis title stays as designed.
            THDChart.Titles(0).Text = languageDict.Item("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict.Item("HarmonicDistortion")
            ScopeChart.Titles(0).Text = languageDict.Item("ScopeMeter")
            ' The scope chart's X-axis caption comes from the "millisecond" key, so the unit word
            ' under the time axis is translated too.
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict.Item("millisecond")

            'Alarms
            TbPg_AlarmScd.Text = languageDict.Item("Alarms")
            ' The three alarm columns use "ShutDown", "LoadDump" and "Warning", the same keys that
            ' fill the alarm-action combo boxes on the configuration pages.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict.Item("ShutDown")
            Lbl_Alarm_Cap_LdDmp.Text = languageDict.Item("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict.Item("Warning")

            'Counters
            TbPg_CntrsScd.Text = languageDict.Item("Counters")
            ' "Counters" captions both the tab page and the middle column header of this table.
            Lbl_Cntrs_Cap_No.Text = languageDict.Item("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict.Item("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict.Item("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict.Item("Reset")

            Lbl_Cntrs_GensRun_Str.Text = languageDict.Item("GeneratorRuns")  'Generator Runs
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict.Item("GeneratorCranks") 'Generator Cranks
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict.Item("GeneratorOnLoad") 'Genset On Load
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict.Item("EngineRunHours") 'Engine Run Hours
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict.Item("GeneratorTotalActivePower") 'Genset Total kW
            ' Keys such as "GeneratorTotalReactivePower(Inductive)" must match the dictionary
            ' character for character, brackets included; the trailing English comments do not
            ' affect what is shown.
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict.Item("GeneratorTotalReactivePower(Inductive)") 'Genset Total kvar Inductive
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict.Item("GeneratorTotalReactivePower(Capacitive)") 'Genset Total kvar Capacitive


            ' The service counters use full-length keys ("HoursToEngineService1" and so on),
            ' separate from the abbreviated General page keys, so the two pages can be worded
            ' differently per language.
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict.Item("HoursToEngineService1") 'Hours to Engine Service-1
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict.Item("DaysToEngineService1") 'Days to Engine Service-1
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict.Item("HoursToEngineService2") 'Hours to Engine Service-2
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict.Item("DaysToEngineService2") 'Days to Engine Service-2
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict.Item("HoursToEngineService3") 'Hours to Engine Service-3
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict.Item("DaysToEngineService3") 'Days to Engine Service-3

            ' These three mains energy rows correspond to the three mains "Set" buttons further
            ' down: Btn_SetMainsTotalKWh and the two kVArh buttons.
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict.Item("MainsTotalKWh") 'Mains Total kWh
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict.Item("MainsTotalKVArh(Ind)") 'Mains Total kVArh(Ind)
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict.Item("MainsTotalKVArh(Cap)") 'Mains Total kVArh(Cap)

            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict.Item("ExportedKWh") 'Exported kWh
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict.Item("FuelFillingCnt") 'Fuel Filling Counter
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict.Item("FuelConsumption") 'Fuel Consumption Counter

            ' The plain reset buttons share one "CounterReset" caption. btn_EngineRunHours_write
            ' is set from "SetEngineRunHours" instead, and the three service buttons each have
            ' their own numbered key.
            Btn_Rst_GenRun.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict.Item("CounterReset")
            btn_EngineRunHours_write.Text = languageDict.Item("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict.Item("CounterReset")
            Btn_Rst_EngSrv1.Text = languageDict.Item("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict.Item("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict.Item("Service-3CountersReset")

            Btn_SetMainsTotalKWh.Text = languageDict.Item("SetMainsTotalKWh") 'Set Mains Total kWh
            ' Keys like "SetM.Tot.KVArh(Ind)" contain dots and brackets as part of the key itself.
            Btn_SetMainsTotalKVArhInd.Text = languageDict.Item("SetM.Tot.KVArh(Ind)") 'SetM.Tot.KVArh(Ind)
            Btn_SetMainsTotalKVArhCap.Text = languageDict.Item("SetM.Tot.KVArh(Cap)") 'SetM.Tot.KVArh(Cap)

            Btn_SetExportedKWh.Text = languageDict.Item("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict.Item("SetFuelFillingCnt") 'Set Fuel Filling Counter
            Btn_SetFuelConsumption.Text = languageDict.Item("SetFuelConsumptionCnt") 'Set Fuel Consumption Counter
            ' The all-counters reset button is the last assignment on the Counters page.
            Btn_Rst_AllCntrs.Text = languageDict.Item("AllCountersReset")

            'Event Log
            TbPg_EvntLogScd.Text = languageDict.Item("EventLog")
            ' The event log buttons use the main toolbar keys "ReadFromDevice" and "WriteToFile",
            ' so they always show the same words as the main buttons.
            Btn_Scd_Evnt_Read.Text = languageDict.Item("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict.Item("WriteToFile")

            ' Grid headers are addressed by column index 0 to 26, so DtGrdVw_Event must have at
            ' least 27 columns in this order. Adding, removing or reordering a designer column
            ' shifts every caption after it. An index past the end throws and stops the method
            ' here.
            DtGrdVw_Event.Columns(0).HeaderText = languageDict.Item("EventNo")
            DtGrdVw_Event.Columns(1).HeaderText = languageDict.Item("Event")
            DtGrdVw_Event.Columns(2).HeaderText = languageDict.Item("Date-Time")
            DtGrdVw_Event.Columns(3).HeaderText = languageDict.Item("Mode")
            DtGrdVw_Event.Columns(4).HeaderText = languageDict.Item("State")
            DtGrdVw_Event.Columns(5).HeaderText = languageDict.Item("MainsVoltage")
            DtGrdVw_Event.Columns(6).HeaderText = languageDict.Item("MainsFreq.")
            DtGrdVw_Event.Columns(7).HeaderText = languageDict.Item("GensetVoltage")
            DtGrdVw_Event.Columns(8).HeaderText = languageDict.Item("GensetCurrent")
            DtGrdVw_Event.Columns(9).HeaderText = languageDict.Item("GensetFreq.")
            DtGrdVw_Event.Columns(10).HeaderText = languageDict.Item("GensetTot.Act.Pow.")
            DtGrdVw_Event.Columns(11).HeaderText = languageDict.Item("GensetTot.Pf")
            ' Columns 12 to 20 mostly use keys from the Engine tab captions (OilPressure,
            ' EngineTemperature, FuelLevel, OilTemperature, CanopyTemperature, EngineSpeed,
            ' BatteryVoltage, ChargeVoltage), so those headers follow the Engine tab wording.
            DtGrdVw_Event.Columns(12).HeaderText = languageDict.Item("OilPressure")
            DtGrdVw_Event.Columns(13).HeaderText = languageDict.Item("EngineTemperature")
            DtGrdVw_Event.Columns(14).HeaderText = languageDict.Item("FuelLevel")
            DtGrdVw_Event.Columns(15).HeaderText = languageDict.Item("OilTemperature")
            DtGrdVw_Event.Columns(16).HeaderText = languageDict.Item("CanopyTemperature")
            DtGrdVw_Event.Columns(17).HeaderText = languageDict.Item("AmbientTemperature")
            DtGrdVw_Event.Columns(18).HeaderText = languageDict.Item("EngineSpeed")
            DtGrdVw_Event.Columns(19).HeaderText = languageDict.Item("BatteryVoltage")
            DtGrdVw_Event.Columns(20).HeaderText = languageDict.Item("ChargeVoltage")
            DtGrdVw_Event.Columns(21).HeaderText = languageDict.Item("EngineHours")

            ' Columns 22 to 24 use keys that nothing else in this method reads.
            DtGrdVw_Event.Columns(22).HeaderText = languageDict.Item("AirFilterDiff.Pressure")
            DtGrdVw_Event.Columns(23).HeaderText = languageDict.Item("AmbientAirTemperature")
            DtGrdVw_Event.Columns(24).HeaderText = languageDict.Item("ExhaustGasTemperature")


            ' Columns 25 and 26 take the short keys "Spn" and "Fmi". As the highest indices
            ' touched, they set the minimum column count of 27.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict.Item("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict.Item("Fmi")


            'User Page
            TbPg_UsrPgScd.Text = languageDict.Item("UserPage")
            ' The user page headers reuse "No" and "Value" from the Counters table.
            Lbl_UsrPg_Cap_No.Text = languageDict.Item("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict.Item("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict.Item("Value")

            'UserOutputs
            TbPg_UsrPgOutputs.Text = languageDict.Item("UserOutputs")
            ' Label76 and Label77 head the user output table's name and control columns.
            Label76.Text = languageDict.Item("OutputName")
            Label77.Text = languageDict.Item("Control")

            ' Each row label is the translated "UserOutputs" text plus a space and a fixed digit.
            ' For example, an entry "User Outputs" gives "User Outputs 1" on the first label. The
            ' numbers are not translated.
            lbl_UserOutputs_1.Text = languageDict.Item("UserOutputs") + " 1"
            lbl_UserOutputs_2.Text = languageDict.Item("UserOutputs") + " 2"
            lbl_UserOutputs_3.Text = languageDict.Item("UserOutputs") + " 3"

            ' All three toggle buttons read the single "ON/OFF" entry; the slash is part of the
            ' key.
            Btn_UserOutputs_1.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict.Item("ON/OFF")

            'Configuration Tab Page
            '======================
            'Module
            'Functionality
            TbPg_DevCnfgFnct.Text = languageDict.Item("Functionality")
            ' On the Configuration side, the tab page captions generally use the same keys as the
            ' matching configuration tree children, so a tree node and its page read alike.
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict.Item("DeviceFunction")
            Lbl_Cnfg_UntFnctnlty.Text = languageDict.Item("Functionality")
            ' Only the checkbox Text is written; Checked is left untouched, so switching language
            ' changes no setting shown on the form.
            ChckBx_Cnfg_EngCntOnly.Text = languageDict.Item("EngineControlOnly")
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict.Item("CTLocation")
            ' The radio buttons use "Genset" and "Load". Only their captions change; whichever
            ' button is selected stays selected.
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict.Item("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict.Item("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict.Item("ReverseCTDirection")
            ChckBx_Cnfg_CTSec.Text = languageDict.Item("CTSeconder") 'CT Secondary 5A
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict.Item("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict.Item("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict.Item("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict.Item("RemoteLockEnable")
            'Screen
            TbPg_DevCnfgScr.Text = languageDict.Item("Screen")
            ' Both screen group boxes take the same "Screen" caption as their tab page.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict.Item("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict.Item("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict.Item("ScreenScrollTimer")
            ' Unit labels such as "sec" and "min" are looked up like any other caption, so units
            ' can be localised. Which unit each field shows is fixed here: the scroll timer is in
            ' seconds and the backlight-off timer in minutes.
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict.Item("BacklightOffTimer")
            Lbl_Cnfg_BckLghOffTmr_Unt.Text = languageDict.Item("min")
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict.Item("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict.Item("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict.Item("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict.Item("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict.Item("StopStatusScreens")
            ' Assigning Items(i) replaces the entry at that position, so the list keeps the same
            ' count and order. Index-based selections therefore keep pointing to the same option.
            ' The combo box must already hold at least five items.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict.Item("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict.Item("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict.Item("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict.Item("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict.Item("Average")
            ' Only two language choices are captioned: index 0 "English" and index 1 "Local". Any
            ' further designer entry keeps its original text.
            CmbBx_Cnfg_Lng.Items(0) = languageDict.Item("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict.Item("Local")
            ' The RTC adjust group and its coefficient label close the Screen page.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict.Item("RTCClockAdjust")
            Lbl_Cnfg_RtcCoef.Text = languageDict.Item("Coefficient")

            'Options
            TbPg_DevCnfgOpt.Text = languageDict.Item("Options")
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict.Item("Miscellaneous")
            ' Two option keys, "EnableUnitNotTestedWrn." and "EnableAutoNotReadyWrn.", include a
            ' trailing full stop that must also be in the dictionary.
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict.Item("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict.Item("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict.Item("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict.Item("OilPressureSwitchPriority")
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict.Item("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict.Item("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict.Item("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict.Item("DisStopOnLdd")
            'EventLogs Enable
            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict.Item("EventLogsEnable")
            ' The event-log enable checkboxes use some of the same keys as the Alarms tab
            ' ("ShutDown", "LoadDump", "Warning"), so those captions read identically across
            ' pages.
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict.Item("PGMEntrance")
            ChckBx_Cnfg_EvntPrdc.Text = languageDict.Item("Periodic")
            ChckBx_Cnfg_EvntMdChng.Text = languageDict.Item("ModeChange")
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict.Item("ShutDown")
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict.Item("LoadDump")
            ChckBx_Cnfg_EvntWrn.Text = languageDict.Item("Warning")
            ' The transition events are captioned in pairs: mains fail and restore, engine started
            ' and stopped, genset on load and off load.
            ChckBx_Cnfg_EvntMnFail.Text = languageDict.Item("MainsFail")
            ChckBx_Cnfg_EvntEngStr.Text = languageDict.Item("EngineStarted")
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict.Item("GensetOnLoad")
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict.Item("MainsRestore")
            ChckBx_Cnfg_EvntEngStp.Text = languageDict.Item("EngineStopped")
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict.Item("GensetOffLoad")

            'Timers
            TbPg_DevCnfgTmr.Text = languageDict.Item("Timers")
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict.Item("AlarmTimers")
            ' The alarm timers use seconds for hold-off and the alarm relay, and minutes for the
            ' flashing relay on and off times, as set by the unit key on each pair.
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict.Item("InternittentAlarmRelay")
            Lbl_Cnfg_FltHldOf.Text = languageDict.Item("FaultHoldOff")
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_AlrmRly.Text = languageDict.Item("AlarmRelay")
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_FlshRlyOn.Text = languageDict.Item("FlashingRelayOn")
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict.Item("min")
            Lbl_Cnfg_FlshRlyOff.Text = languageDict.Item("FlashingRelayOff")
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict.Item("min")
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict.Item("Dual")
            ' Ten trailing spaces are appended to the translated text and become part of the shown
            ' caption. Dropping them changes the caption's length and therefore how the control
            ' displays.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict.Item("DualEquAging") + "          "
            'Exercise
            TbPg_DevCnfgExc.Text = languageDict.Item("Exercise")
            ' The exercise group uses the generic "Settings" key rather than a page-specific one.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict.Item("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict.Item("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict.Item("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict.Item("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict.Item("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict.Item("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict.Item("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict.Item("Duration")
            ' The period combo must hold at least two items: Weekly at index 0 and Monthly at
            ' index 1. The replacement is positional, so translation does not change what an index
            ' refers to.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict.Item("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict.Item("Monthly")
            ' Seven week combos, CmbBx_Cnfg_MdExrWk1 to Wk7, each need four items, from "1.Week"
            ' at index 0 to "4.Week" at index 3. The dot is part of each key.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk2.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk2.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk2.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk2.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk3.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk3.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk3.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk3.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk4.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk4.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk4.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk4.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk5.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk5.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk5.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk5.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk6.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk6.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk6.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk6.Items(3) = languageDict.Item("4.Week")
            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict.Item("1.Week")
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict.Item("2.Week")
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict.Item("3.Week")
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict.Item("4.Week")
            ' Seven day combos each receive the full week, Monday at index 0 to Sunday at index 6,
            ' so each must already hold seven items. A combo with fewer throws at the first
            ' missing index and stops every later assignment, including the Scheduler page.
            CmbBx_Cnfg_MdExrDay1.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay1.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay1.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay1.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay1.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay1.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay1.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay2.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay2.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay2.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay2.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay2.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay2.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay2.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay3.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay3.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay3.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay3.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay3.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay3.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay3.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay4.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay4.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay4.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay4.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay4.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay4.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay4.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay5.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay5.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay5.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay5.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay5.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay5.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay5.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay6.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay6.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay6.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay6.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay6.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay6.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay6.Items(6) = languageDict.Item("Sunday")
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict.Item("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict.Item("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict.Item("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict.Item("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict.Item("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict.Item("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict.Item("Sunday")

            'Scheduler
            TbPg_DevCnfgSchdl.Text = languageDict.Item("Scheduler")
            ' The seven weekly-schedule day labels use the same day keys as the exercise day
            ' combos.
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict.Item("WeeklySchedule")
            Lbl_Cnfg_WklySch_Mon.Text = languageDict.Item("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict.Item("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict.Item("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict.Item("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict.Item("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict.Item("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict.Item("Sunday")
            ' In each weekday pair, the "AllOn" button shows the "AllAuto" entry and the "AllOff"
            ' button shows "AllOff": fourteen buttons, two per day.
            Btn_Schdl_MonAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_MonAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_TueAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_TueAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_WedAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_WedAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_ThuAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_ThuAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_FriAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_FriAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_SatAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_SatAllOff.Text = languageDict.Item("AllOff")
            Btn_Schdl_SunAllOn.Text = languageDict.Item("AllAuto")
            Btn_Schdl_SunAllOff.Text = languageDict.Item("AllOff")

            'Time
            TbPg_DevCnfgTime.Text = languageDict.Item("Time")
            ' The PC-time and user-time radio buttons and the "Set" button get captions only; the
            ' selected radio button is unaffected.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict.Item("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict.Item("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict.Item("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict.Item("Set")
            ' The group caption joins two entries with one space; for example, entries "Local" and
            ' "Time" give "Local Time". The word order is fixed in code, so a language needing the
            ' reverse order cannot get it through the dictionary alone.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict.Item("Local") + " " + languageDict.Item("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict.Item("LocalTimeZone")
            ' The time zone offset unit uses the "hour" key, the same one used by the service
            ' interval units.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict.Item("hour")

            'DataLogging
            TbPg_DevCnfgDataLog.Text = languageDict.Item("DataLogging")
            ' The data logging tab and its group share one key, and the logging period is labelled
            ' in seconds.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict.Item("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict.Item("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict.Item("sec")

            'Generator
            'Topology
            TbPg_GensCnfgCnt.Text = languageDict.Item("Topology")
            ' Connection types are captioned by position, 0 to 7. The mains combo further down
            ' uses identical keys in identical order, so both combos must hold at least eight
            ' items arranged the same way.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict.Item("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict.Item("PhaseOrderCheck")
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict.Item("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict.Item("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict.Item("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict.Item("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict.Item("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict.Item("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict.Item("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict.Item("SinglePhase2Wire")

            'Options
            TbPg_GensCnfgOpt.Text = languageDict.Item("Options")
            'Nominal Values 1
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict.Item("PrimaryValues")
            ' The primary, secondary and tertiary groups each use "NominalVoltage" twice, once on
            ' the phase-to-neutral label and once on the phase-to-phase label. The unit label
            ' comes from "VPh-N" and the frequency unit from "Hz".
            Lbl_Cnfg_GnNomVlt1.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomFrq1.Text = languageDict.Item("NominalFrequency")
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict.Item("Hz")
            'Nominal Values 2
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict.Item("SecondaryValues")
            Lbl_Cnfg_GnNomVlt2.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomFrq2.Text = languageDict.Item("NominalFrequency")
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict.Item("Hz")

            ' The tertiary set sits on designer-default names (GroupBox1, Label229, Label224,
            ' Label207, Label223, Label222) but uses the same keys as the primary and secondary
            ' sets.
            GroupBox1.Text = languageDict.Item("TertiaryValues")
            Label229.Text = languageDict.Item("NominalVoltage")
            Label224.Text = languageDict.Item("VPh-N")
            Label207.Text = languageDict.Item("NominalVoltage")
            Label223.Text = languageDict.Item("NominalFrequency")
            Label222.Text = languageDict.Item("Hz")

            'Voltage Transformer
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict.Item("VoltageTransformer")
            ' The voltage transformer group has a single ratio caption and no unit label.
            Lbl_Cnfg_GnVltTrns.Text = languageDict.Item("Ratio")
            'Hysteresis
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict.Item("Hysteresis")
            ' The hysteresis voltage is labelled in phase-to-neutral volts via "VPh-N".
            Lbl_Cnfg_GnVltHys.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict.Item("VPh-N")

            'Display
            TbPg_GensCnfgDsp.Text = languageDict.Item("Display")

            'Displayed Values
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict.Item("DisplayedValues")
            ' The Display page headers caption three columns: parameter values, voltage
            ' transformer ratio and displayed values.
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict.Item("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict.Item("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict.Item("DisplayedValues")
            ' Nominal voltages 1 to 3 each get a "VPh-N" unit label; the third pair uses the
            ' designer-default names Label116 and Label115.
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict.Item("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict.Item("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict.Item("VPh-N")

            Label116.Text = languageDict.Item("NominalVoltage-3")
            Label115.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict.Item("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict.Item("VPh-N")
            ' "CrunkCuttingVoltage" is looked up exactly as spelled, so the dictionary entry must
            ' use the same spelling to be found.
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict.Item("CrunkCuttingVoltage")

            'Timer
            TbPg_GensCnfgTmr.Text = languageDict.Item("Timers")
            ' Among the generator timers, the five fail and wait timers are in seconds. Of the two
            ' delays, load add is in seconds and load add-substract in minutes.
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict.Item("Timers")
            Lbl_Cnfg_GnVltFl_Tmr.Text = languageDict.Item("VoltageFail")
            Lbl_Cnfg_GnVltFl_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnFrqFl_Tmr.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_GnFrqFl_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnRevPow_Tmr.Text = languageDict.Item("ReversePower")
            Lbl_Cnfg_GnRevPow_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnOvrLd_Tmr.Text = languageDict.Item("OverLoad")
            Lbl_Cnfg_GnOvrLd_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLnWait_Tmr.Text = languageDict.Item("MainsWaitTmr")
            Lbl_Cnfg_GnLnWait_Tmr_Unt.Text = languageDict.Item("sec")
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict.Item("Delays")
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict.Item("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict.Item("LoadAdd-Substract")
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict.Item("min")

            'Voltage
            TbPg_GensCnfgVolt.Text = languageDict.Item("Voltage")
            ' The four set-1 threshold captions are repeated with the same keys on Label201 to
            ' Label204. The designer numbers do not follow display order: Label201 is low
            ' shutdown, Label204 low warning, Label203 high warning and Label202 high shutdown.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict.Item("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict.Item("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict.Item("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict.Item("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict.Item("HighVoltageShutdown")
            Label201.Text = languageDict.Item("LowVoltageShutdown")
            Label204.Text = languageDict.Item("LowVoltageWarning")
            Label203.Text = languageDict.Item("HighVoltageWarning")
            Label202.Text = languageDict.Item("HighVoltageShutdown")

            ' The six unit labels name the set number and phase reference, "V1Ph-N" through
            ' "V3Ph-Ph"; sets 2 and 3 use designer-default label names.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict.Item("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict.Item("V1Ph-Ph")
            Label177.Text = languageDict.Item("V2Ph-N")
            Label142.Text = languageDict.Item("V2Ph-Ph")
            Label88.Text = languageDict.Item("V3Ph-N")
            Label86.Text = languageDict.Item("V3Ph-Ph")

            GrpBx_Cnfg_Gens_VltFail.Text = languageDict.Item("VoltageFail")
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict.Item("sec")
            ' The voltage unbalance combo is captioned in four positions: None at 0, ShutDown at
            ' 1, LoadDump at 2 and Warning at 3.
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict.Item("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict.Item("Action")
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict.Item("Warning")

            'Frequency
            TbPg_GensCnfgFrq.Text = languageDict.Item("Frequency")
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict.Item("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict.Item("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict.Item("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict.Item("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict.Item("HighFrequencyShutdown")
            ' Each frequency unit key carries its set number, "Hz-1" to "Hz-3", so each set's unit
            ' can be worded separately.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict.Item("Hz-1")
            Label232.Text = languageDict.Item("Hz-2")
            Label238.Text = languageDict.Item("Hz-3")
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict.Item("sec")

            'Current
            TbPg_GensCnfgCur.Text = languageDict.Item("Current")
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict.Item("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict.Item("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict.Item("Secondary")
            GrpBx_Cnfg_Gens_Over.Text = languageDict.Item("CurrentLimit")
            Lbl_Cnfg_GnOvrCur1.Text = languageDict.Item("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict.Item("OverCurrent2")
            Label89.Text = languageDict.Item("OverCurrent3")
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict.Item("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict.Item("OverCurrAlmLvl")
            ' The over-current action combo captions only two entries, ShutDown at 0 and LoadDump
            ' at 1. The unbalance combos start with None, so ShutDown sits at index 0 here but at
            ' index 1 there.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict.Item("LoadDump")
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict.Item("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict.Item("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict.Item("Action")
            ' The current unbalance combo repeats the four-entry order of the voltage unbalance
            ' combo, None to Warning.
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict.Item("Warning")


            'Load
            TbPg_GensCnfgLoad.Text = languageDict.Item("Load")
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict.Item("ReversePower")
            ' Reverse power pairs its warning and load-dump thresholds with a "Timer" caption in
            ' seconds; the overload group below follows the same pattern.
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict.Item("Warning")
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict.Item("LoadDump")
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict.Item("sec")
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict.Item("OverLoad")
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict.Item("Limit")
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict.Item("sec")
            ' The overload warning limit has its own key, separate from the generic "Limit"
            ' caption used just above.
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict.Item("OverLoadWarnLimit")


            'Load Management
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict.Item("LoadManagement")
            ' Load management captions the low and high shed limits, the add delay in seconds and
            ' the add-substract delay in minutes.
            Lbl_Cnfg_GnLdShLLim.Text = languageDict.Item("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict.Item("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict.Item("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict.Item("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict.Item("min")

            'Multi-Load Management
            TbPg_GensCnfgMulLoad.Text = languageDict.Item("LoadManagement")   '"MultiLoad Management"
            ' The Multi-Load tab page just above uses "LoadManagement", while its group box uses
            ' "MultiLoadManagement".
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict.Item("MultiLoadManagement")
            Lbl_Cnfg_GnLdAd1.Text = languageDict.Item("MultiLoadSubstract")
            Lbl_Cnfg_GnLdSb1.Text = languageDict.Item("MultiLoadAdd")
            ' All four multi-load start and wait timings are labelled in seconds.
            Lbl_Cnfg_GnLdSb4.Text = languageDict.Item("MultiLoadSubstractionStart")
            Lbl_Cnfg_GnLdSb4_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdAd5.Text = languageDict.Item("MultiLoadSubstractionWait")
            Lbl_Cnfg_GnLdAd5_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdSb5.Text = languageDict.Item("MultiLoadAddStart")
            Lbl_Cnfg_GnLdSb5_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnMulLdDly.Text = languageDict.Item("MultiLoadAddWait")
            Lbl_Cnfg_GnMulLdDly_Unt.Text = languageDict.Item("sec")

            'Circuit Braker
            TbPg_GensetCnfgCircuitBraker.Text = languageDict.Item("ContactorBlock")
            GrpBx_CircuitBraket_Timers.Text = languageDict.Item("ContactorBlock")
            ' The contactor transition timer is in seconds and shares its key with the mains
            ' contactor page.
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict.Item("ContactorTimer")   ' "Contactor Transition Tmr"
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict.Item("sec")

            GroupBox3.Text = languageDict.Item("Options")
            Label199.Text = languageDict.Item("GCBAuxiliaryAlarmLevel")   ' "GCB Auxiliary Alarm Level"

            ' The two-item alarm-level combo holds LoadDump at index 0 and Warning at 1; the mains
            ' contactor combo below uses the same order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict.Item("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict.Item("Warning")

            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict.Item("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict.Item("sec")

            ' GroupBox4 takes the "CircuitBraker" key; its close-pulse, open-pulse and
            ' under-voltage timers are all in seconds.
            GroupBox4.Text = languageDict.Item("CircuitBraker")
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict.Item("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict.Item("sec")

            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict.Item("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict.Item("sec")

            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict.Item("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict.Item("sec")

            'Mains Topology
            TbPg_MainsCnfgCnt.Text = languageDict.Item("Topology")
            ' The mains connection types use the same eight keys and indices as the generator
            ' combo above.
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict.Item("ConnectionType")
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict.Item("PhaseOrderCheck")
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict.Item("2Phase3WireL1-L2")
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict.Item("2Phase3WireL1-L3")
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict.Item("3Phase3Wire")
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict.Item("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict.Item("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict.Item("3Phase4WireStar")
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict.Item("3Phase4WireDelta")
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict.Item("SinglePhase2Wire")

            'Mains Timers
            TbPg_MainsCnfgTmr.Text = languageDict.Item("Timers")
            ' The mains timers mirror the first two generator timers, voltage fail and frequency
            ' fail, both in seconds.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict.Item("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict.Item("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict.Item("sec")

            'Voltage
            TbPg_MainsCnfgVolt.Text = languageDict.Item("Voltage")
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict.Item("VoltageLimit")
            ' The mains limits have three thresholds per set. The drop-out caption uses
            ' "InstMainsDrpOut" for set 1 but "DropOut" on the designer-default labels.
            Lbl_Cnfg_MnLVltLim.Text = languageDict.Item("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict.Item("HighVoltage")
            Lbl_Cnfg_MnVltDrp.Text = languageDict.Item("InstMainsDrpOut")
            Label191.Text = languageDict.Item("LowVoltage")
            Label189.Text = languageDict.Item("HighVoltage")
            Label190.Text = languageDict.Item("DropOut")

            ' The six unit labels use the generator's unit keys, "V1Ph-N" to "V3Ph-Ph".
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict.Item("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict.Item("V1Ph-Ph")
            Label211.Text = languageDict.Item("V2Ph-N")
            Label209.Text = languageDict.Item("V2Ph-Ph")
            Label219.Text = languageDict.Item("V3Ph-N")
            Label218.Text = languageDict.Item("V3Ph-Ph")


            GrpBx_Cnfg_Mains_VltFail.Text = languageDict.Item("VoltageFail")
            Lbl_Cnfg_MnVltFl.Text = languageDict.Item("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict.Item("sec")

            'Frequency
            TbPg_MainsCnfgFrq.Text = languageDict.Item("Frequency")
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict.Item("FrequencyLimit")
            ' The mains frequency limits take set-numbered units on Label242, Label234 and
            ' Label228.
            Lbl_Cnfg_FrqLLim.Text = languageDict.Item("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict.Item("HighFrequency")
            Label242.Text = languageDict.Item("Hz-1")
            Label234.Text = languageDict.Item("Hz-2")
            Label228.Text = languageDict.Item("Hz-3")
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict.Item("sec")

            'Circuit Braker
            TbPg_MainsContactorBlock.Text = languageDict.Item("ContactorBlock")
            ' The mains contactor block uses the generator contactor keys on designer-default
            ' labels (GroupBox2, Label247 and so on), so both pages show identical wording.
            GroupBox2.Text = languageDict.Item("ContactorBlock")
            Label247.Text = languageDict.Item("ContactorTimer")   ' "Contactor Transition Tmr"
            Label246.Text = languageDict.Item("sec")

            GrpBx_Mains_ContactorBlockOptions.Text = languageDict.Item("Options")
            ' This alarm-level caption uses "MCBAuxiliaryAlarmLevel", the mains counterpart of the
            ' generator's "GCBAuxiliaryAlarmLevel".
            Label206.Text = languageDict.Item("MCBAuxiliaryAlarmLevel")   ' "MCB Auxiliary Alarm Level"

            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict.Item("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict.Item("Warning")

            Label241.Text = languageDict.Item("ContactorFailTmr")
            Label233.Text = languageDict.Item("sec")

            ' The pulse and under-voltage timers on GroupBox5 are all in seconds, as on the
            ' generator side.
            GroupBox5.Text = languageDict.Item("CircuitBraker")
            Label245.Text = languageDict.Item("CBClsPls")
            Label240.Text = languageDict.Item("sec")

            Label244.Text = languageDict.Item("CBOpnPls")
            Label237.Text = languageDict.Item("sec")

            Label243.Text = languageDict.Item("UnderVoltTmr")
            Label236.Text = languageDict.Item("sec")

            'Engine
            'Options
            TbPg_EngineCnfgOpt.Text = languageDict.Item("Options")
            'Speeds
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict.Item("Speed")
            ' The three nominal speeds are labelled in rpm; the third uses the designer-default
            ' names Label121 and Label110.
            Lbl_Cnfg_Rpm1.Text = languageDict.Item("NomRPM1")
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict.Item("Rpm")
            Lbl_Cnfg_Rpm2.Text = languageDict.Item("NomRPM2")
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict.Item("Rpm")
            Label121.Text = languageDict.Item("NomRPM3")
            Label110.Text = languageDict.Item("Rpm")
            'Heating
            GrpBx_Cnfg_Eng_Heat.Text = languageDict.Item("Heating")
            Lbl_Cnfg_HtTemp.Text = languageDict.Item("Temperature")
            'Starts
            GrpBx_Cnfg_Eng_Strts.Text = languageDict.Item("Starts")
            Lbl_Cnfg_StrtNum.Text = languageDict.Item("Number")
            'Heating Method
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict.Item("HeatingMethod")
            ' The heating method radio buttons offer timer alone, or timer and temperature; only
            ' their captions change.
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict.Item("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict.Item("TimerAndTemperature")

            'Timers
            TbPg_EngineCnfgTmr.Text = languageDict.Item("Timers")
            'Timers
            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict.Item("Timers")
            ' The engine timer captions come first, then their units in the same order. All are in
            ' seconds except the engine start delay, whose unit is minutes.
            Lbl_Cnfg_BatVltFail_Tmr.Text = languageDict.Item("BatteryVoltageFail")
            Lbl_Cnfg_RpmFail_Tmr.Text = languageDict.Item("RPMFail")
            Lbl_Cnfg_FlWait_Tmr.Text = languageDict.Item("EngineStartDelay")
            Lbl_Cnfg_Prht_Tmr.Text = languageDict.Item("Preheat")
            Lbl_Cnfg_Crnk_Tmr.Text = languageDict.Item("Cranking")
            Lbl_Cnfg_WtSqCrnk_Tmr.Text = languageDict.Item("WaitBtwnStr")
            Lbl_Cnfg_EngHt_Tmr.Text = languageDict.Item("EngineHeating")
            Lbl_Cnfg_PriorToTransfer_Tmr.Text = languageDict.Item("PreTransferDelay")
            Lbl_Cnfg_ColDwn_Tmr.Text = languageDict.Item("Cooldown")
            Lbl_Cnfg_StpSlnd_Tmr.Text = languageDict.Item("StopSolenoid")
            Lbl_Cnfg_Chk_Tmr.Text = languageDict.Item("Choke")
            Lbl_Cnfg_IdlSpd_Tmr.Text = languageDict.Item("RunIdleSpeed")
            Lbl_Cnfg_IdlSpdStop_Tmr.Text = languageDict.Item("StopIdleSpeed")
            Lbl_Cnfg_IdlHldOf_Tmr.Text = languageDict.Item("IdleHold-Off")
            Lbl_Cnfg__GsSlnd_Tmr.Text = languageDict.Item("GasSolenoid")
            Lbl_Cnfg_ColFnOvrRn_Tmr.Text = languageDict.Item("CoolantFanOverRun")
            Lbl_Cnfg_StrtReqTmOut_Tmr.Text = languageDict.Item("StrtReqTimeout")
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict.Item("min")
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_PriotToTransfer_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_ColDwn_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_StpSlnd_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_Chk_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_IdlSpd_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_IdlSpdStop_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_IdlHldOf_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg__GsSlnd_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_ColFnOvrRn_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_StrtReqTmOut_Tmr_Unt.Text = languageDict.Item("sec")

            'Speed
            TbPg_EngineCnfgSpd.Text = languageDict.Item("Speed")
            'Rpm
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict.Item("Rpm")
            ' The set-1 speed limits use short keys, and the designer-default labels use long keys
            ' ("ShutdownLowLimits" and so on). The rpm units are numbered "Rpm-1" to "Rpm-3".
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict.Item("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict.Item("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict.Item("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict.Item("ShtdwnHighLmt")

            Label188.Text = languageDict.Item("ShutdownLowLimits")
            Label187.Text = languageDict.Item("WarningLowLimits")
            Label180.Text = languageDict.Item("WarningHighLimits")
            Label122.Text = languageDict.Item("ShutdownHighLimits")

            Lbl_Cnfg_RpmLim_Val.Text = languageDict.Item("Rpm-1")
            Label205.Text = languageDict.Item("Rpm-2")
            Label210.Text = languageDict.Item("Rpm-3")

            'Rpm Fail
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict.Item("SpeedFail")
            ' The speed fail timer is labelled in seconds.
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict.Item("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict.Item("sec")
            'OverSpeed
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict.Item("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict.Item("Overshoot")
            'Rpm Measurement
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict.Item("RPMMeasurement")
            ' The rpm source checkbox and the alternator pole pair label are captioned; only text
            ' changes.
            ChckBx_RpmSns_FFreq.Text = languageDict.Item("FromFrequency")
            Lbl_PolNum_Rpm.Text = languageDict.Item("AlternatorPolePair")

            'MPU
            TbPg_EngineCnfgMpu.Text = languageDict.Item("MPU")
            'Magnetic Pickup
            GrpBx_Cnfg_Eng_MPU.Text = languageDict.Item("MagneticPickup")
            'Loss Of Signal Option
            ChckBx_LosSgnl_Chck.Text = languageDict.Item("LossSgnChck")
            ' The loss-of-signal block captions an alarm-level label and a delay labelled in
            ' seconds.
            Lbl_LosSgnl_AlrmLvl.Text = languageDict.Item("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict.Item("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict.Item("sec")
            ' Gear Tooth Count
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict.Item("CrankTeethCount")


            'Battery
            TbPg_EngineCnfgBat.Text = languageDict.Item("Battery")
            'Voltage Limits
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict.Item("VoltageLimits")
            ' The battery limits use the generator voltage threshold keys, each with a "Vdc" unit
            ' label.
            Lbl_Cnfg_ShtDwnLVLim_Bat.Text = languageDict.Item("LowVoltageShutdown")
            Lbl_Cnfg_WrnLVLim_Bat.Text = languageDict.Item("LowVoltageWarning")
            Lbl_Cnfg_WrnHVLim_Bat.Text = languageDict.Item("HighVoltageWarning")
            Lbl_Cnfg_ShtDwnHVLim_Bat.Text = languageDict.Item("HighVoltageShutdown")
            Lbl_Cnfg_ShtDwnLVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_WrnLVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_WrnHVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_ShtDwnHVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            'Voltage Fail
            GrpBx_Cnfg_Eng_BatVltFail.Text = languageDict.Item("VoltageFail")
            ' The battery voltage fail timer is labelled in seconds.
            Lbl_Cnfg_VFlTmr_Bat.Text = languageDict.Item("Timer")
            Lbl_Cnfg_VFlTmr_Bat_Unt.Text = languageDict.Item("sec")

            'Battery Charge
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict.Item("Battery")
            ' The charge run voltage is labelled in Vdc and the charge run time in minutes.
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict.Item("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict.Item("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict.Item("min")

            'Charge
            TbPg_EngineCnfgChrg.Text = languageDict.Item("Charge")
            'Charge Voltage
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict.Item("ChargeVoltage")
            ' The charge voltage page captions an input-connected checkbox plus shutdown and
            ' warning thresholds in Vdc.
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict.Item("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict.Item("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict.Item("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict.Item("Vdc")
            'Charge Voltage Fail
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict.Item("ChargeVoltageFail")
            ' The charge voltage fail delay is labelled in seconds.
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict.Item("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict.Item("sec")

            'Crank Disconnect
            TbPg_EngineCnfgCrnk.Text = languageDict.Item("Crank")
            'Crank Cut
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict.Item("CrankCut")
            ' Among the crank cut criteria, frequency, speed and charge voltage get Hz, Rpm and
            ' Vdc units, but no unit label is set for voltage in this method.
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict.Item("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict.Item("Speed")
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict.Item("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict.Item("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict.Item("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict.Item("Vdc")
            'Crank Timer
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict.Item("Crank")
            ' The crank timer and rest timer are both labelled in seconds.
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict.Item("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict.Item("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict.Item("sec")
            'Crank Cut with Oil Pressure
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict.Item("CrankCutWithOilPressure")
            ' Crank cut by oil pressure has an enable checkbox and a delay labelled in seconds.
            ChckBx_CrnkCtWOilPrs.Text = languageDict.Item("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict.Item("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict.Item("sec")
            'Oil Pump
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict.Item("OilPump")
            ' Only the oil pump stop pressure caption is set; this method assigns no unit label
            ' for it.
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict.Item("StopPressure")
            'Fuel
            TbPg_EngineCnfgFuel.Text = languageDict.Item("Fuel")
            'Pump
            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict.Item("Pump")
            ' The fuel pump low and high limits are captioned, with the filling timer in seconds.
            Lbl_Cnfg_LLim_Pmp.Text = languageDict.Item("LowLimit")
            Lbl_Cnfg_HLim_Pmp.Text = languageDict.Item("HighLimit")
            Lbl_Cnfg_FillOutTmr.Text = languageDict.Item("FuelFillingTmr")
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict.Item("sec")
            'Fuel Tank
            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict.Item("Tank")
            ' The tank capacity unit uses the "Lts" key, separate from the "Liter" entry in the
            ' fuel volume unit combo.
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict.Item("Capacity")
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict.Item("Lts")
            'Fuel Consumption
            GrpBx_Cnfg_Eng_FlCns.Text = languageDict.Item("Consumption")
            ' The hourly consumption label has no unit set in this method.
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict.Item("Hourly")
            'Fuel Counters
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict.Item("Counters")
            ' Among the fuel counter options, the volume unit combo holds Liter at 0 and Gallon at
            ' 1. The count type combo holds Filling at 0 and Consumption at 1.
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict.Item("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict.Item("FuelLevCntUnit")
            Label87.Text = languageDict.Item("FuelPulseVol")
            CmbBx_FuelVolumeUnit.Items(0) = languageDict.Item("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict.Item("Gallon")
            Lbl_FuelCntType.Text = languageDict.Item("FuelCntType")
            CmbBx_FuelCntType.Items(0) = languageDict.Item("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict.Item("Consumption")

            'Coolant
            TbPg_EngineCnfgCool.Text = languageDict.Item("Coolant")
            'Cooler
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict.Item("Cooler")
            ' The cooler and heater turn-on and turn-off captions share the same two keys; no
            ' temperature units are set here.
            Lbl_Cnfg_TOn_Colr.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict.Item("Turn-Off")
            'Heater
            GrpBx_Cnfg_Eng_Heater.Text = languageDict.Item("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict.Item("Turn-Off")
            'Fan Over Run
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict.Item("FanOverrun")
            ' The fan overrun timer is labelled in seconds.
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict.Item("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict.Item("sec")

            'Fan
            TbPg_EngineCnfgFan.Text = languageDict.Item("Fans")
            'Canopy Fan
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict.Item("CanopyFan")
            ' The canopy and ambient fans also use the "Turn-On" and "Turn-Off" keys.
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict.Item("Turn-Off")
            'Ambient Fan
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict.Item("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict.Item("Turn-Off")

            'Service
            TbPg_EngineCnfgSrvc.Text = languageDict.Item("Service")
            'Service-1
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict.Item("Service1")  'Service-1
            ' Service blocks 1 to 3 are identical apart from their numbered controls and reset
            ' keys. Each has hours and months labels with the "hour" and "month" units and a
            ' four-entry alarm-level combo.
            Lbl_Cnfg_HrTSrvc1.Text = languageDict.Item("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict.Item("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict.Item("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict.Item("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict.Item("month")
            ' The alarm-level order, None to Warning, matches the unbalance combos, so each index
            ' shows the same word in both.
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict.Item("Warning")

            ' Each service block has its own reset checkbox key: RstSrv1, RstSrv2 and RstSrv3.
            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict.Item("RstSrv1")

            'Service-2
            GrpBx_Cnfg_Eng_Srvc2.Text = languageDict.Item("Service2")
            Lbl_Cnfg_HrTSrvc2.Text = languageDict.Item("Hoursto")
            Lbl_Cnfg_MtTSrvc2.Text = languageDict.Item("Monthsto")
            Lbl_Cnfg_Srvc2_AlrmL.Text = languageDict.Item("AlarmLevel")
            Lbl_Cnfg_HrTSrvc2_Unt.Text = languageDict.Item("hour")
            Lbl_Cnfg_MtTSrvc2_Unt.Text = languageDict.Item("month")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(3) = languageDict.Item("Warning")

            ChckBx_Cnfg_Srvc2_Rst.Text = languageDict.Item("RstSrv2")

            'Service-3
            GrpBx_Cnfg_Eng_Srvc3.Text = languageDict.Item("Service3")
            Lbl_Cnfg_HrTSrvc3.Text = languageDict.Item("Hoursto")
            Lbl_Cnfg_MtTSrvc3.Text = languageDict.Item("Monthsto")
            Lbl_Cnfg_Srvc3_AlrmL.Text = languageDict.Item("AlarmLevel")
            Lbl_Cnfg_HrTSrvc3_Unt.Text = languageDict.Item("hour")
            Lbl_Cnfg_MtTSrvc3_Unt.Text = languageDict.Item("month")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(3) = languageDict.Item("Warning")

            ChckBx_Cnfg_Srvc3_Rst.Text = languageDict.Item("RstSrv3")

            ' The service options group holds the maintenance-done warning checkbox.
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict.Item("Options")
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict.Item("MaintenanceDoneWarn")

            'CAN
            TbPg_EngineCnfgCan.Text = languageDict.Item("CAN")
            'J1939
            GrpBx_Cnfg_Eng_J1939.Text = languageDict.Item("J1939")
            ' The J1939 group captions the enable checkbox, the brand and ECU type labels, the ECM
            ' speed check, the SPN and FMI masks and the speed toggle.
            ChckBx_CanEnb_J1939.Text = languageDict.Item("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict.Item("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict.Item("ECUType")
            ChckBx_CanDisECMSpeed.Text = languageDict.Item("DisECMSpeedCheck")
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict.Item("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict.Item("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict.Item("J1939SpeedToggle")
            'J1939-SPEED
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict.Item("J1939")
            ' The second J1939 group also uses the "J1939" key, for the speed adjust, message
            ' delay and absolute speed captions.
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict.Item("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict.Item("MsgDly")
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict.Item("SpeedAbs")
            'J1939-HAirIn
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict.Item("J1939HighAirInletTemperature")
            ' The air inlet temperature alarm has warning and shutdown thresholds and a two-item
            ' alarm type combo: ShutDown at 0 and LoadDump at 1.
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict.Item("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict.Item("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict.Item("AlarmType")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict.Item("LoadDump")
            'J1939-LowCol
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict.Item("J1939LowCoolantLevel")
            ' The coolant level group follows the same layout and combo order as the air inlet
            ' group above.
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict.Item("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict.Item("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict.Item("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict.Item("LoadDump")

            'Analog Inputs
            'Sender 1
            TbPg_Snd1Cnfg.Text = languageDict.Item("Sender01")
            'Type
            GrpBx_Typ_Snd1.Text = languageDict.Item("Type")
            ' Sender pages 1 to 3 use the same keys on numbered controls, so each page must
            ' provide every control named for it.
            Lbl_SndTyp_Snd1.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd1.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd1.Text = languageDict.Item("SenderGraph")
            ' The edit button's caption is "Edit"; only the text changes, not its behaviour.
            Btn_GrphEdit_Snd1.Text = languageDict.Item("Edit")
            'Alarm
            GrpBx_Alrm_Snd1.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd1.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd1.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd1.Text = languageDict.Item("OpenSender")
            'String
            GrpBx_Str_Snd1.Text = languageDict.Item("String")
            Lbl_StrName_Snd1.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd1.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd1.Text = languageDict.Item("HighAlarm")
            'Alarm/Warning Level
            GrpBx_AlrmLvl_Snd1.Text = languageDict.Item("Alarm-WarningLevel")
            ' Each sender has four enable checkboxes, from low alarm to high alarm; their Checked
            ' states are not touched.
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd1.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd1.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict.Item("HighAlarmEnable")
            'Sender 2
            TbPg_Snd2Cnfg.Text = languageDict.Item("Sender02")
            'Type
            GrpBx_Typ_Snd2.Text = languageDict.Item("Type")
            ' The Sender 2 page uses the same key set as Sender 1.
            Lbl_SndTyp_Snd2.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd2.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd2.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd2.Text = languageDict.Item("Edit")
            'Alarm
            GrpBx_Alrm_Snd2.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd2.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd2.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd2.Text = languageDict.Item("OpenSender")
            'String
            GrpBx_Str_Snd2.Text = languageDict.Item("String")
            Lbl_StrName_Snd2.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd2.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd2.Text = languageDict.Item("HighAlarm")
            'Alarm/Warning Level
            GrpBx_AlrmLvl_Snd2.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd2.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd2.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict.Item("HighAlarmEnable")
            'Sender 3
            TbPg_Snd3Cnfg.Text = languageDict.Item("Sender03")
            'Type
            GrpBx_Typ_Snd3.Text = languageDict.Item("Type")
            ' The Sender 3 page uses the same key set as Sender 1.
            Lbl_SndTyp_Snd3.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd3.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd3.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd3.Text = languageDict.Item("Edit")
            'Alarm
            GrpBx_Alrm_Snd3.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd3.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd3.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd3.Text = languageDict.Item("OpenSender")
            'String
            GrpBx_Str_Snd3.Text = languageDict.Item("String")
            Lbl_StrName_Snd3.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd3.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd3.Text = languageDict.Item("HighAlarm")
            'Alarm/Warning Level
            GrpBx_AlrmLvl_Snd3.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd3.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd3.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict.Item("HighAlarmEnable")

            'Digital Inputs
            'Standart Inputs
            TbPg_DigINStd1Cnfg.Text = languageDict.Item("Std.Inputs(01-08)")
            ' The config digital-input table has nine column captions, from input number to input
            ' delay.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict.Item("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            'Digital Outputs
            'Standart Outputs
            TbPg_DigOUTStdCnfg.Text = languageDict.Item("StdOutputs(0103)")
            ' The digital output config table has two column captions, number and function.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict.Item("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict.Item("OutputFunction")

            'Communication
            'Option 1
            TbPg_ComCnfgOpt1.Text = languageDict.Item("Basic")

            ' The Basic communication page captions the Modbus address and TCP/IP port, a refresh
            ' timer in seconds and the modem selection.
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict.Item("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict.Item("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict.Item("TCP/IPPort")
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict.Item("Timer")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict.Item("RainbowRefreshRate")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict.Item("sec")
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict.Item("Modem")
            Lbl_Cnfg_MdmSlct.Text = languageDict.Item("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict.Item("BaudRate")
            ' The modem combo holds "NoModem" at index 0 and "IntModem" at index 1.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict.Item("NoModem")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict.Item("IntModem")
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict.Item("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict.Item("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict.Item("SiteId")

            ' The latitude and longitude captions sit on designer-default label names.
            Label230.Text = languageDict.Item("Latitude")
            Label231.Text = languageDict.Item("Longitude")


            'IP Settings
            TbPg_ComCnfgOpt2.Text = languageDict.Item("IPSettings")
            ' The two server address and port pairs share the single "Port" key.
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict.Item("RainbowServer")
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict.Item("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict.Item("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict.Item("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict.Item("Port")
            'E-Mail
            TbPg_ComCnfgEmail.Text = languageDict.Item("Email")
            'SMTP Server
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict.Item("Smtp")
            ' The SMTP group captions the port, server name, account name and password.
            Lbl_Cnfg_EMailPort.Text = languageDict.Item("Port")
            Lbl_Cnfg_EMailServer.Text = languageDict.Item("MailServerName")
            Lbl_Cnfg_EMailAccnt.Text = languageDict.Item("MailAccountName")
            Lbl_Cnfg_EMailPswrd.Text = languageDict.Item("MailAccountPassword")
            'E-Mail
            GrpBx_Cnfg_Comm_EMail.Text = languageDict.Item("Email")
            ' The e-mail trigger checkboxes are captioned, along with three address labels
            ' "Address1" to "Address3", separate keys from "Address#1" and "Address#2" on the IP
            ' page.
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict.Item("EmailOnIPChange")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict.Item("EmailOnMainsChange")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict.Item("EmailOnEngineRun/Stop")
            Lbl_Cnfg_EMailAdrs1.Text = languageDict.Item("Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict.Item("Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict.Item("Address3")
            'GSM
            TbPg_ComCnfgGsm.Text = languageDict.Item("GSM")
            ' The GSM enable group box uses the general "Enable" key.
            GrpBx_Cnfg_Comm_Misc.Text = languageDict.Item("Enable")
            ChckBx_Cnfg_GprsEnb.Text = languageDict.Item("GPRSConnectionEnable")
            ChckBx_Cnfg_SmsEnb.Text = languageDict.Item("SMSEnable")
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict.Item("SMSonMainsChange")
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict.Item("GPRStoRS485GatewayEnable")
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict.Item("SMSCommandsEnable")
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict.Item("SMSonIPChange")
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict.Item("SMSonEngineRun/Stop")
            ChckBx_Cnfg_GSMLocActive.Text = languageDict.Item("GSMLocationActive")
            'Miscellaneous
            GrpBx_Cnfg_Comm_MiscGsm.Text = languageDict.Item("Miscellaneous")
            ' The SIM PIN and service centre number captions are set here.
            Lbl_Cnfg_SimCPin.Text = languageDict.Item("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict.Item("ServiceCenterNo")
            'APN
            GrpBx_Cnfg_Comm_Apn.Text = languageDict.Item("APN")
            ' The APN block captions the name, user name and password.
            Lbl_Cnfg_ApnNm.Text = languageDict.Item("Name")
            Lbl_Cnfg_ApnUsrNm.Text = languageDict.Item("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict.Item("UserPassword")
            'SMS Phone Number
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict.Item("SMSPhoneNumber")
            ' The four SMS number labels are the last assignments, so reaching them means every
            ' earlier lookup succeeded.
            Lbl_Cnfg_MsgNum1.Text = languageDict.Item("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict.Item("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict.Item("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict.Item("No#4")

        Catch ex As Exception
#If _SHOWERRORMSG Then
            ' This line is compiled only when the _SHOWERRORMSG symbol is defined. It then shows
            ' the method path, two line breaks and the exception message in an error box titled by
            ' MBVariable.MsgBxPrgTitleStr. Without the symbol the Catch body is empty, the
            ' exception is discarded and the form keeps whatever mix of old and new captions it
            ' reached.
            MessageBox.Show("MainFrm_D200/ChangeComponentLanguage()" + vbCrLf + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub

End Class
End Namespace
