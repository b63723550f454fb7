' Relabels every visible caption of the main form from the current language table: menu items, tab
' pages, both tree views, group boxes, labels, check boxes, radio buttons, buttons, combo box
' entries, chart titles and event grid headers. A single private method does all of it by looking
' each caption up by a fixed English key in languageDict and assigning the result straight to the
' control. The work is positional and sequential: tree nodes, combo items, chart titles and grid
' columns are reached by index, so the designer layout must already contain them. Any exception
' stops the pass at that point and is discarded.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

    ''' <summary>
    ''' Reads languageDict and never writes it, so the table must already hold the chosen language
    ''' when this runs, and calling it again after the table is refilled relabels the whole form. It
    ''' returns nothing and reports no failure. A missing key, a tree node, combo item or grid
    ''' column index past the current count, or a Nothing value followed by ToUpperInvariant all
    ''' throw. The empty Catch then absorbs the exception and the method returns normally.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' One Try wraps the whole body, so there is no per-section recovery: the first line that
        ' throws ends the pass. Every control assigned after that line keeps whatever text it had
        ' before, so the form can show a mix of the old and new language. Because the assignments
        ' run strictly top to bottom, a bad key near the start leaves far more of the form
        ' unchanged than one near the end. A new caption placed early in the method therefore
        ' carries more risk than one appended near the end.
        Try
            ' Change language of Toolstrip Menus'
            Btn_RdFrmDev.Text = languageDict.Item("ReadFromDevice")
            ' The toolstrip buttons and File menu come first. "ReadFromDevice" and "WriteToFile"
            ' are looked up again for the two event log buttons, so one table entry drives both
            ' places and they cannot be worded differently.
            Btn_RdFrmFile.Text = languageDict.Item("LoadFromFile")
            Btn_WrToDev.Text = languageDict.Item("SaveToDevice")
            Btn_WrToFile.Text = languageDict.Item("WriteToFile")
            FileToolStripMenuItem.Text = languageDict.Item("File")
            ExitToolStripMenuItem.Text = languageDict.Item("Exit")
            ToolsToolStripMenuItem.Text = languageDict.Item("Tools")
            ' The password protection submenu uses the plain "Enable" and "Disable" keys. "Enable"
            ' is also the caption of several check boxes and of a GSM group box further down, and
            ' "Disable" is the first item of the earth current channel list, so those entries are
            ' shared across unrelated parts of the form.
            PaswordProtectionTlStrpMnItm.Text = languageDict.Item("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict.Item("Enable")
            DisableTlStrpMnItm.Text = languageDict.Item("Disable")
            BtMdTlStrpMnItm.Text = languageDict.Item("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict.Item("UploadLogo")
            LanguageToolStripMenuItem.Text = languageDict.Item("Language")
            HelpToolStripMenuItem.Text = languageDict.Item("Help")
            AboutToolStripMenuItem.Text = languageDict.Item("About")
            ' The menu item for loading another language is itself captioned from the current
            ' table, so after a switch its text is in the newly loaded language.
            UploadLanguageToolStripMenuItem.Text = languageDict.Item("UploadLang")

            ' Change language of TabPages'
            TbPg_ScadaMain.Text = languageDict.Item("Scada")
            ' Both top-level tab pages are captioned here; their child pages are handled further
            ' down, each with its own key.
            TbPg_ConfigMain.Text = languageDict.Item("Configuration")

            ' Change language of Scada Treeview Nodes'
            TrVw_MainScd.Nodes(0).Text = languageDict.Item("General")
            ' The Scada tree is addressed purely by position: Nodes(0) through Nodes(12), so at
            ' least thirteen top-level nodes must exist. Reordering nodes in the designer without
            ' changing these indexes puts the wrong caption on a node. Removing one makes the last
            ' index throw, ending the pass before the configuration tree is touched.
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

            ' Change language of Configuration Treeview Nodes'
            TrVw_MainConfig.Nodes(0).Text = languageDict.Item("Module")
            ' The configuration tree is captioned two levels deep with Nodes(i).Nodes(j). Module,
            ' node 0, needs at least eight children, indexes 0 to 7. A child count lower than an
            ' index used here throws and stops the pass partway through the tree, leaving the rest
            ' of it in the previous language.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict.Item("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict.Item("Screen")
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict.Item("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict.Item("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict.Item("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict.Item("Time")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict.Item("DataLogging")

            ' The Generator branch needs at least ten children, indexes 0 to 9. "Options" and
            ' "Timers" were already used under Module and return here, so every branch that shows
            ' those words reads the same table entry.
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
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict.Item("ContactorBlock")

            ' The Mains branch needs at least six children. Its own caption uses the same "Mains"
            ' key as Scada node 1 and the general Mains group heading, so all three always match.
            TrVw_MainConfig.Nodes(2).Text = languageDict.Item("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict.Item("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict.Item("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict.Item("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict.Item("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict.Item("Current")
            TrVw_MainConfig.Nodes(2).Nodes(5).Text = languageDict.Item("ContactorBlock")


            ' The Engine branch is the largest, needing twelve children, indexes 0 to 11. "MPU"
            ' and "CAN" are looked up like any other key, so their displayed form is entirely up
            ' to the table.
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

            ' The eight sender nodes use the keys "Sender01" to "Sender08". Each sender's
            ' configuration tab page later uses the same key, so the node and its page always
            ' carry identical text.
            TrVw_MainConfig.Nodes(4).Text = languageDict.Item("AnalogInputs")
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict.Item("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict.Item("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict.Item("Sender03")
            TrVw_MainConfig.Nodes(4).Nodes(3).Text = languageDict.Item("Sender04")
            TrVw_MainConfig.Nodes(4).Nodes(4).Text = languageDict.Item("Sender05")
            TrVw_MainConfig.Nodes(4).Nodes(5).Text = languageDict.Item("Sender06")
            TrVw_MainConfig.Nodes(4).Nodes(6).Text = languageDict.Item("Sender07")
            TrVw_MainConfig.Nodes(4).Nodes(7).Text = languageDict.Item("Sender08")

            ' The Digital Inputs branch needs six children. These nodes use the
            ' "StandartInputs(..)" and "ExtensionInputs(..)" keys, which the Scada subtab pages
            ' reuse. The configuration tab pages instead use "Std.Inputs(..)" and
            ' "Ext.Inputs(..)", so the table has to hold both spellings for every range.
            TrVw_MainConfig.Nodes(5).Text = languageDict.Item("DigitalInputs")
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict.Item("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict.Item("StandartInputs(09-12)")
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict.Item("ExtensionInputs(13-20)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict.Item("ExtensionInputs(21-28)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict.Item("ExtensionInputs(29-36)")
            TrVw_MainConfig.Nodes(5).Nodes(5).Text = languageDict.Item("ExtensionInputs(37-44)")

            ' The Digital Outputs branch needs four children. The 09-24 and 25-40 ranges are
            ' reached through three key families: "ExtensionOutputs(..)" here,
            ' "StandartOutputs(..)" on the Scada subtabs, and "Ext.Outputs(..)" on the
            ' configuration pages. Each family is a separate table entry.
            TrVw_MainConfig.Nodes(6).Text = languageDict.Item("DigitalOutputs")
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict.Item("StandartOutputs(01-08)")
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict.Item("ExtensionOutputs(09-24)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict.Item("ExtensionOutputs(25-40)")
            TrVw_MainConfig.Nodes(6).Nodes(3).Text = languageDict.Item("Leds(01-04)")

            ' The Communication branch needs seven children. "RS485RS232" also captions the RS485
            ' configuration tab page, so node and page share one entry.
            TrVw_MainConfig.Nodes(7).Text = languageDict.Item("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict.Item("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict.Item("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict.Item("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict.Item("DNS")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict.Item("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict.Item("Ethernet")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict.Item("RS485RS232")

            ' The Synchronization branch needs ten children. Child 2 looks up
            ' "SynchronizationGainSettings" while its tab page uses "SynchronizationGainOptions".
            ' Child 8 uses "G59Protection" while its tab page uses "G59Protections". The table
            ' needs both forms of each for the pass to get past these points.
            TrVw_MainConfig.Nodes(8).Text = languageDict.Item("Synchronization")
            TrVw_MainConfig.Nodes(8).Nodes(0).Text = languageDict.Item("NoBrakeTransfer")
            TrVw_MainConfig.Nodes(8).Nodes(1).Text = languageDict.Item("SynchronizationOptions")
            TrVw_MainConfig.Nodes(8).Nodes(2).Text = languageDict.Item("SynchronizationGainSettings")
            TrVw_MainConfig.Nodes(8).Nodes(3).Text = languageDict.Item("AnalogOutputs")
            TrVw_MainConfig.Nodes(8).Nodes(4).Text = languageDict.Item("SoftTransfer")
            TrVw_MainConfig.Nodes(8).Nodes(5).Text = languageDict.Item("LoadSharing")
            TrVw_MainConfig.Nodes(8).Nodes(6).Text = languageDict.Item("PeakLopping")
            TrVw_MainConfig.Nodes(8).Nodes(7).Text = languageDict.Item("PowerExport")
            TrVw_MainConfig.Nodes(8).Nodes(8).Text = languageDict.Item("G59Protection")
            TrVw_MainConfig.Nodes(8).Nodes(9).Text = languageDict.Item("UpDownPlsOutput")

            ' Change language of General TabPage'
            TbPg_General.Text = languageDict.Item("General")

            ' Change language of Panel Group Buttons'
            Lbl_PnlBtn_Mains.Text = languageDict.Item("Mains").ToUpperInvariant
            ' Each panel button caption is passed through ToUpperInvariant, which uppercases by
            ' culture-independent rules regardless of the thread culture. For example, a "Genset"
            ' value of "Genset" shows as "GENSET". The call is made on the looked-up value itself,
            ' so a Nothing entry would throw here.
            Lbl_PnlBtn_Gens.Text = languageDict.Item("Genset").ToUpperInvariant
            Lbl_PnlBtn_Auto.Text = languageDict.Item("Auto").ToUpperInvariant
            Lbl_PnlBtn_Man.Text = languageDict.Item("Man").ToUpperInvariant
            ' Run is the one panel caption not uppercased in code. It reads a separate "Run_Big"
            ' entry whose casing is shown exactly as stored in the table.
            Lbl_PnlBtn_Run.Text = languageDict.Item("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict.Item("Stop").ToUpperInvariant
            Lbl_PnlBtn_Test.Text = languageDict.Item("Test").ToUpperInvariant

            ' Change language of General Mains GroupBox'
            Lbl_Gnrl_Mains.Text = languageDict.Item("Mains")
            ' In the general Mains group the colon is appended by the code, not stored in the
            ' table. A "VL1-N" value of "VL1-N" therefore displays as "VL1-N:". An entry that
            ' already ends in a colon would show two.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict.Item("VL1-N") & ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict.Item("VL2-N") & ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict.Item("VL3-N") & ":"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict.Item("VL1-L2") & ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict.Item("VL2-L3") & ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict.Item("VL3-L1") & ":"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict.Item("IL1-N") & ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict.Item("IL2-N") & ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict.Item("IL3-N") & ":"
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict.Item("Freq") & ":"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict.Item("PTot") & ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict.Item("QTot") & ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict.Item("STot") & ":"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict.Item("PFTot") & ":"

            ' Change language of General Generators GroupBox'
            Lbl_Gnrl_Gens.Text = languageDict.Item("Genset")
            ' The general Generators group repeats the mains group's fourteen keys in the same
            ' order with the same appended colon. Only the heading differs, using "Genset", so a
            ' change to one of these entries changes both groups at once.
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict.Item("VL1-N") & ":"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict.Item("VL2-N") & ":"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict.Item("VL3-N") & ":"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict.Item("VL1-L2") & ":"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict.Item("VL2-L3") & ":"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict.Item("VL3-L1") & ":"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict.Item("IL1-N") & ":"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict.Item("IL2-N") & ":"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict.Item("IL3-N") & ":"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict.Item("Freq") & ":"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict.Item("PTot") & ":"
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict.Item("QTot") & ":"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict.Item("STot") & ":"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict.Item("PFTot") & ":"

            ' Change language of General Engine GroupBox'
            Lbl_Gnrl_Engn.Text = languageDict.Item("Engine")
            ' The general Engine group also appends a colon. Lbl_GnrlGens_Nm_TotkWh is set inside
            ' this block with "TotalkWh". The service rows use the short keys "HrstoEngSrv1" and
            ' "DaytoEngSrv1" to 3, which are separate entries from the Counters tab's
            ' "HoursToEngineService1" and "DaysToEngineService1" to 3.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict.Item("BatteryVoltage") & ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict.Item("EngineSpeed") & ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict.Item("OilPressure") & ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict.Item("EngineTemp") & ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict.Item("OilTemp") & ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict.Item("FuelLevel") & ":"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict.Item("RunHours") & ":"
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict.Item("TotalkWh") & ":"
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict.Item("HrstoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict.Item("DaytoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict.Item("HrstoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict.Item("DaytoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict.Item("HrstoEngSrv3") & ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict.Item("DaytoEngSrv3") & ":"

            ' Change language of General Alarms GroupBox'
            Lbl_Gnrl_Alrms.Text = languageDict.Item("Alarms")

            ' Change language of Mains TabPage'
            TbPg_MainsScd.Text = languageDict.Item("Mains")

            ' Change language of Main Mains GroupBox'
            Lbl_Mains_Cap_PhtN.Text = languageDict.Item("PhaseToNeutralVoltages")
            ' The detailed Mains group does not append a colon, unlike the general group. It uses
            ' its own longer keys such as "Frequency" rather than "Freq". The four total labels
            ' all read the single "Total" entry.
            Lbl_Mains_Cap_PhtPh.Text = languageDict.Item("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict.Item("Currents")
            Lbl_Mains_Cap_FrqNCur.Text = languageDict.Item("Frequency/NeutralCurrent")
            Lbl_Mains_Nm_Hz_NA.Text = languageDict.Item("Frequency")
            Lbl_Mains_Nm_A_NCur.Text = languageDict.Item("NeutralCurr.")
            Lbl_Mains_Cap_P.Text = languageDict.Item("ActivePower(P)")
            Lbl_Mains_Nm_kW_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_Q.Text = languageDict.Item("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_S.Text = languageDict.Item("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict.Item("Total")
            Lbl_Mains_Cap_Pf.Text = languageDict.Item("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict.Item("Total")

            ' Change language of Generators TabPage'
            TbPg_GenScd.Text = languageDict.Item("Generators")

            ' Change language of Gens Mains GroupBox'
            Lbl_Gen_Cap_PhtN.Text = languageDict.Item("PhaseToNeutralVoltages")
            ' The detailed Generators group looks up exactly the same keys as the detailed Mains
            ' group in the same order. A key missing for both therefore fails in the mains block
            ' first, and this block is never reached.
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

            ' Change language of Engine TabPage'
            TbPg_EngineScd.Text = languageDict.Item("Engine")

            ' Change language of Generator Engine GroupBox'
            Lbl_Engine_Cap_BatV.Text = languageDict.Item("BatteryVoltage")
            ' The Engine tab uses the long forms "EngineTemperature" and "OilTemperature", while
            ' the general group uses "EngineTemp" and "OilTemp". Both pairs are separate table
            ' entries. "CanopyTemperature" is reused as an event grid column header.
            Lbl_Engine_Cap_ChrgV.Text = languageDict.Item("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict.Item("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict.Item("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict.Item("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict.Item("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict.Item("FuelLevel")
            Lbl_Engine_Cap_CnpTemp.Text = languageDict.Item("CanopyTemperature")

            ' Change language of Digital Inputs TabPage'
            TbPg_DigINScd.Text = languageDict.Item("DigitalInputs")

            ' Change language of Std01 Table'
            TabPage1.Text = languageDict.Item("StandartInputs(01-08)")
            ' The Scada input tables have three header labels each, numbered in descending order:
            ' here Label81 is "InputNumber", Label80 is "FunctionName" and Label79 is "State".
            ' Every function label is set to the generic "DigitalInput". Any text put into these
            ' labels earlier is overwritten each time this method runs.
            Label81.Text = languageDict.Item("InputNumber")
            Label80.Text = languageDict.Item("FunctionName")
            Label79.Text = languageDict.Item("State")
            ' Inputs 1 to 8 each have a Lbl_Input_fnc_n label. Across the six input pages the
            ' numbering runs unbroken from 1 to 44, and every one of the forty-four labels reads
            ' the same entry.
            Lbl_Input_fnc_1.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict.Item("DigitalInput")

            ' Change language of Std09 Table'
            TabPage2.Text = languageDict.Item("StandartInputs(09-12)")
            ' The 09-12 page holds only four inputs, so only Lbl_Input_fnc_9 to 12 are set here.
            ' Its headers are Label227, 226 and 225.
            Label227.Text = languageDict.Item("InputNumber")
            Label226.Text = languageDict.Item("FunctionName")
            Label225.Text = languageDict.Item("State")
            Lbl_Input_fnc_9.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_10.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_11.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_12.Text = languageDict.Item("DigitalInput")

            ' Change language of EXT01 Table'
            TabPage3.Text = languageDict.Item("ExtensionInputs(13-20)")
            ' The first extension page covers inputs 13 to 20, with headers Label254, 253 and 252
            ' in the same descending order as the other pages.
            Label254.Text = languageDict.Item("InputNumber")
            Label253.Text = languageDict.Item("FunctionName")
            Label252.Text = languageDict.Item("State")
            Lbl_Input_fnc_13.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_14.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_15.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_16.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_17.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_18.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_19.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_20.Text = languageDict.Item("DigitalInput")

            ' Change language of EXT02 Table'
            TabPage4.Text = languageDict.Item("ExtensionInputs(21-28)")
            ' The second extension page covers inputs 21 to 28, with headers Label281, 280 and
            ' 279.
            Label281.Text = languageDict.Item("InputNumber")
            Label280.Text = languageDict.Item("FunctionName")
            Label279.Text = languageDict.Item("State")
            Lbl_Input_fnc_21.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_22.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_23.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_24.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_25.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_26.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_27.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_28.Text = languageDict.Item("DigitalInput")

            ' Change language of EXT03 Table'
            TabPage5.Text = languageDict.Item("ExtensionInputs(29-36)")
            ' The third extension page covers inputs 29 to 36, with headers Label308, 307 and 306.
            Label308.Text = languageDict.Item("InputNumber")
            Label307.Text = languageDict.Item("FunctionName")
            Label306.Text = languageDict.Item("State")
            Lbl_Input_fnc_29.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_30.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_31.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_32.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_33.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_34.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_35.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_36.Text = languageDict.Item("DigitalInput")

            ' Change language of EXT04 Table'
            TabPage6.Text = languageDict.Item("ExtensionInputs(37-44)")
            ' The fourth extension page covers inputs 37 to 44, with headers Label335, 334 and
            ' 333. It completes the forty-four input labels.
            Label335.Text = languageDict.Item("InputNumber")
            Label334.Text = languageDict.Item("FunctionName")
            Label333.Text = languageDict.Item("State")
            Lbl_Input_fnc_37.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_38.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_39.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_40.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_41.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_42.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_43.Text = languageDict.Item("DigitalInput")
            Lbl_Input_fnc_44.Text = languageDict.Item("DigitalInput")

            ' Change language of Digital Outputs TabPage'
            TbPg_DigOUTScd.Text = languageDict.Item("DigitalOutputs")

            ' Change language of Std01 Table'
            TabPage7.Text = languageDict.Item("StandartOutputs(01-08)")
            ' The output pages mirror the input pages but use "OutputNumber" for the first header.
            ' Every Lbl_Output_fnc_n label is set to the generic "DigitalOutput", again
            ' overwriting any earlier text.
            Label347.Text = languageDict.Item("OutputNumber")
            Label346.Text = languageDict.Item("FunctionName")
            Label345.Text = languageDict.Item("State")
            Lbl_Output_fnc_1.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_5.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_6.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_7.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_8.Text = languageDict.Item("DigitalOutput")

            ' Change language of Outputs (09-24) Table'
            TabPage8.Text = languageDict.Item("StandartOutputs(09-24)")
            ' This page caption reads the "StandartOutputs(09-24)" key. It holds sixteen outputs,
            ' 9 to 24, with headers Label374, 373 and 372.
            Label374.Text = languageDict.Item("OutputNumber")
            Label373.Text = languageDict.Item("FunctionName")
            Label372.Text = languageDict.Item("State")
            Lbl_Output_fnc_9.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_10.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_11.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_12.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_13.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_14.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_15.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_16.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_17.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_18.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_19.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_20.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_21.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_22.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_23.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_24.Text = languageDict.Item("DigitalOutput")

            ' Change language of Outputs (25-40) Table'
            TabPage9.Text = languageDict.Item("StandartOutputs(25-40)")
            ' The last output page covers outputs 25 to 40, sixteen labels with headers Label449,
            ' 448 and 447. Across the three pages Lbl_Output_fnc_1 to 40 are all set.
            Label449.Text = languageDict.Item("OutputNumber")
            Label448.Text = languageDict.Item("FunctionName")
            Label447.Text = languageDict.Item("State")
            Lbl_Output_fnc_25.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_26.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_27.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_28.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_29.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_30.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_31.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_32.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_33.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_34.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_35.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_36.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_37.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_38.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_39.Text = languageDict.Item("DigitalOutput")
            Lbl_Output_fnc_40.Text = languageDict.Item("DigitalOutput")

            ' Change language of Analog Inputs TabPage'
            TbPg_AnINScd.Text = languageDict.Item("AnalogInputs")

            ' Change language of Analog Inputs GroupBox'
            Lbl_AnIN_Cap_No.Text = languageDict.Item("Input")
            ' Both value column headers, Lbl_AnIN_Cap_Val and Lbl_AnIN_Cap_Val2, read "Value". All
            ' eight analog function labels are reset to the generic "InputFunction".
            Lbl_AnIN_Cap_Fnc.Text = languageDict.Item("Function")
            Lbl_AnIN_Cap_Val.Text = languageDict.Item("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict.Item("Value")
            Lbl_AnIN_Fnc_IN1.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN4.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN5.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN6.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN7.Text = languageDict.Item("InputFunction")
            Lbl_AnIN_Fnc_IN8.Text = languageDict.Item("InputFunction")

            ' Change language of Harmonics Inputs TabPage'
            TbPg_HarmScd.Text = languageDict.Item("Harmonics")

            ' Change language of Harmonics Channel GroupBox'
            Lbl_Harm_Cap_Chn.Text = languageDict.Item("Channel")
            ' Titles.Item(0) and ChartAreas.Item(0) require each chart to already have at least
            ' one title and one chart area, or the pass stops here. Only the X axis title is set
            ' on each chart; Y axis titles are left as they were.
            Lbl_ScdHarmChnSlct.Text = languageDict.Item("HarmonicChannelSelection")
            THDChart.Titles.Item(0).Text = languageDict.Item("HarmonicChannel")
            THDChart.ChartAreas.Item(0).AxisX.Title = languageDict.Item("HarmonicDistortion")
            ScopeChart.Titles.Item(0).Text = languageDict.Item("ScopeMeter")
            ' The scope chart's X axis caption comes from the "millisecond" entry, so the axis
            ' unit wording is translated like any label.
            ScopeChart.ChartAreas.Item(0).AxisX.Title = languageDict.Item("millisecond")

            ' Change language of Alarms TabPage'
            TbPg_AlarmScd.Text = languageDict.Item("Alarms")

            ' Change language of Alarms GroupBox'
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict.Item("ShutDown")
            ' The three alarm column headings use the "ShutDown", "LoadDump" and "Warning" keys.
            ' Those same entries later fill the alarm action combo lists, so a heading and a list
            ' item with the same meaning always read alike.
            Lbl_Alarm_Cap_LdDmp.Text = languageDict.Item("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict.Item("Warning")


            ' Change language of Counters TabPage'
            TbPg_CntrsScd.Text = languageDict.Item("Counters")

            ' Change language of Counter Options GroupBox'
            Lbl_Cntrs_Cap_No.Text = languageDict.Item("No")
            ' "Counters" serves as both the tab caption and the name column header. "No" and
            ' "Value" are shared with the User Page headers.
            Lbl_Cntrs_Cap_Cnt.Text = languageDict.Item("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict.Item("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict.Item("Reset")
            Lbl_Cntrs_GensRun_Str.Text = languageDict.Item("GeneratorRuns")
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict.Item("GeneratorCranks")
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict.Item("GeneratorOnLoad")
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict.Item("EngineRunHours")
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict.Item("GeneratorTotalActivePower")
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict.Item("GeneratorTotalReactivePower(Inductive)")
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict.Item("GeneratorTotalReactivePower(Capacitive)")
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict.Item("HoursToEngineService1")
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict.Item("DaysToEngineService1")
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict.Item("HoursToEngineService2")
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict.Item("DaysToEngineService2")
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict.Item("HoursToEngineService3")
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict.Item("DaysToEngineService3")
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict.Item("MainsTotalKWh")
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict.Item("MainsTotalKVArh(Ind)")
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict.Item("MainsTotalKVArh(Cap)")
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict.Item("ExportedKWh")
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict.Item("FuelFillingCnt")
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict.Item("FuelConsumption")

            ' Five reset buttons share the single "CounterReset" entry. The run hours button
            ' between them gets "SetEngineRunHours" instead. The three service buttons each have
            ' their own key, and Btn_Rst_EngHrs3 receives the service 3 text.
            Btn_Rst_GenRun.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict.Item("CounterReset")
            btn_EngineRunHours_write.Text = languageDict.Item("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict.Item("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict.Item("CounterReset")
            Btn_Rst_EngSrv1.Text = languageDict.Item("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict.Item("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict.Item("Service-3CountersReset")
            ' The set buttons use abbreviated keys such as "SetM.Tot.KVArh(Ind)", with dots and
            ' brackets. The table key must contain the same punctuation, character for character.
            Btn_SetMainsTotalKWh.Text = languageDict.Item("SetMainsTotalKWh")
            Btn_SetMainsTotalKVArhInd.Text = languageDict.Item("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict.Item("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict.Item("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict.Item("SetFuelFillingCnt")
            Btn_SetFuelConsumption.Text = languageDict.Item("SetFuelConsumptionCnt")
            ' The all counters reset button has its own key, separate from the per-counter reset
            ' text.
            Btn_Rst_AllCntrs.Text = languageDict.Item("AllCountersReset")


            ' Change language of Event Log TabPage'
            TbPg_EvntLogScd.Text = languageDict.Item("EventLog")

            ' Change language of Event Log buttons'
            Btn_Scd_Evnt_Read.Text = languageDict.Item("ReadFromDevice")
            ' These two buttons reuse the toolbar keys, as noted at the top of the method.
            Btn_Scd_Evnt_Write.Text = languageDict.Item("WriteToFile")

            ' Change language of Event Log Columns'
            DtGrdVw_Event.Columns(0).HeaderText = languageDict.Item("EventNo")
            ' Grid headers are set by column index from 0 to 26, so the grid must have at least
            ' twenty-seven columns in this order. Inserting or moving a column in the designer
            ' shifts every header after it. A shorter grid throws and leaves the user page and all
            ' configuration captions untranslated.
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
            ' Columns 12 to 21 reuse Engine tab keys such as "OilPressure", "FuelLevel",
            ' "EngineSpeed" and "BatteryVoltage", so those headers always match the engine
            ' captions.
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
            DtGrdVw_Event.Columns(22).HeaderText = languageDict.Item("AirFilterDiff.Pressure")
            DtGrdVw_Event.Columns(23).HeaderText = languageDict.Item("AmbientAirTemperature")
            DtGrdVw_Event.Columns(24).HeaderText = languageDict.Item("ExhaustGasTemperature")
            ' The last two headers read the short "Spn" and "Fmi" entries, which are separate from
            ' the J1939 mask keys used on the CAN page.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict.Item("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict.Item("Fmi")

            ' Change language of User Page TabPage'
            TbPg_UsrPgScd.Text = languageDict.Item("UserPage")

            ' Change language of User Page Options GroupBox'
            Lbl_UsrPg_Cap_No.Text = languageDict.Item("No")
            ' "Parameters" is used only here; the other two headers share keys with the Counters
            ' page.
            Lbl_UsrPg_Cap_Prm.Text = languageDict.Item("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict.Item("Value")

            ' Change language of UserPage Options TabPage'
            TbPg_UsrPgOutputs.Text = languageDict.Item("UserOutputs")
            ' Label76 and Label77 head the name and control columns of the user outputs page.
            Label76.Text = languageDict.Item("OutputName")
            Label77.Text = languageDict.Item("Control")
            ' The output number is appended in code after a space, so the table supplies only the
            ' word. For example, a "UserOutputs" value of "User Outputs" gives "User Outputs 3".
            ' The number always follows the word whatever the language's usual order.
            lbl_UserOutputs_1.Text = languageDict.Item("UserOutputs") & " 1"
            lbl_UserOutputs_2.Text = languageDict.Item("UserOutputs") & " 2"
            lbl_UserOutputs_3.Text = languageDict.Item("UserOutputs") & " 3"
            lbl_UserOutputs_4.Text = languageDict.Item("UserOutputs") & " 4"
            lbl_UserOutputs_5.Text = languageDict.Item("UserOutputs") & " 5"
            lbl_UserOutputs_6.Text = languageDict.Item("UserOutputs") & " 6"
            lbl_UserOutputs_7.Text = languageDict.Item("UserOutputs") & " 7"
            lbl_UserOutputs_8.Text = languageDict.Item("UserOutputs") & " 8"
            lbl_UserOutputs_9.Text = languageDict.Item("UserOutputs") & " 9"
            lbl_UserOutputs_10.Text = languageDict.Item("UserOutputs") & " 10"
            lbl_UserOutputs_11.Text = languageDict.Item("UserOutputs") & " 11"
            lbl_UserOutputs_12.Text = languageDict.Item("UserOutputs") & " 12"
            lbl_UserOutputs_13.Text = languageDict.Item("UserOutputs") & " 13"
            lbl_UserOutputs_14.Text = languageDict.Item("UserOutputs") & " 14"
            lbl_UserOutputs_15.Text = languageDict.Item("UserOutputs") & " 15"
            lbl_UserOutputs_16.Text = languageDict.Item("UserOutputs") & " 16"
            ' All sixteen toggle buttons show the single "ON/OFF" entry, indexes 1 to 16 matching
            ' the sixteen labels above.
            Btn_UserOutputs_1.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_4.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_5.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_6.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_7.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_8.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_9.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_10.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_11.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_12.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_13.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_14.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_15.Text = languageDict.Item("ON/OFF")
            Btn_UserOutputs_16.Text = languageDict.Item("ON/OFF")

            ' Change language of Functionality TabPage'
            TbPg_DevCnfgFnct.Text = languageDict.Item("Functionality")
            ' "Functionality" captions the tab page, a label inside it and tree node 0.0. The CT
            ' location radio buttons reuse "Genset" and "Load", which also appear as a panel label
            ' and a tree node.
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict.Item("DeviceFunction")
            Lbl_Cnfg_UntFnctnlty.Text = languageDict.Item("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict.Item("EngineControlOnly")
            ChckBx_Cnfg_AnctrMd.Text = languageDict.Item("AnnunciatorMode")
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict.Item("CTLocation")
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict.Item("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict.Item("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict.Item("ReverseCTDirection")
            ChckBx_Cnfg_CTSec.Text = languageDict.Item("CTSeconder")
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict.Item("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict.Item("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict.Item("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict.Item("RemoteLockEnable")

            ' Change language of Screen TabPage'
            TbPg_DevCnfgScr.Text = languageDict.Item("Screen")
            ' Both screen group boxes are captioned "Screen", the same as the tab page and tree
            ' node. Unit labels read "sec" and "min", which recur throughout the form as shared
            ' entries.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict.Item("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict.Item("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict.Item("ScreenScrollTimer")
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict.Item("BacklightOffTimer")
            Lbl_Cnfg_BckLghOffTmr_Unt.Text = languageDict.Item("min")
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict.Item("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict.Item("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict.Item("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict.Item("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict.Item("StopStatusScreens")
            ' Combo entries are replaced in place with Items(i) = ..., rather than by clearing and
            ' re-adding. This keeps the item count and positions, so item i is the same option
            ' before and after a language change. It also requires the list to already hold at
            ' least that many items: this one needs five.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict.Item("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict.Item("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict.Item("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict.Item("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict.Item("Average")
            ' The language list must already have two items. Index 0 becomes "English" and index 1
            ' becomes "Local", both translated like any other entry.
            CmbBx_Cnfg_Lng.Items(0) = languageDict.Item("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict.Item("Local")
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict.Item("RTCClockAdjust")
            ' Only the RTC group heading and its coefficient label are translated here; the
            ' adjustment value itself is left alone.
            Lbl_Cnfg_RtcCoef.Text = languageDict.Item("Coefficient")

            ' Change language of Options TabPage'
            TbPg_DevCnfgOpt.Text = languageDict.Item("Options")
            ' "Miscellaneous" is shared with the Functionality tab's miscellaneous group and the
            ' GSM misc group. The keys ending in "Wrn." carry a trailing dot that the table key
            ' must match exactly.
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict.Item("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict.Item("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict.Item("DelayedSimulateMains")
            ChckBx_Cnfg_BzrEnb.Text = languageDict.Item("BuzzerEnable")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict.Item("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict.Item("OilPressureSwitchPriority")
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict.Item("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict.Item("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict.Item("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict.Item("DisStopOnLdd")
            ' The event logging check boxes reuse the alarm level keys "ShutDown", "LoadDump" and
            ' "Warning", so they read the same as the alarm headings.
            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict.Item("EventLogsEnable")
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict.Item("PGMEntrance")
            ChckBx_Cnfg_EvntPrdc.Text = languageDict.Item("Periodic")
            ChckBx_Cnfg_EvntMdChng.Text = languageDict.Item("ModeChange")
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict.Item("ShutDown")
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict.Item("LoadDump")
            ChckBx_Cnfg_EvntWrn.Text = languageDict.Item("Warning")
            ChckBx_Cnfg_EvntMnFail.Text = languageDict.Item("MainsFail")
            ChckBx_Cnfg_EvntEngStr.Text = languageDict.Item("EngineStarted")
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict.Item("GensetOnLoad")
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict.Item("MainsRestore")
            ChckBx_Cnfg_EvntEngStp.Text = languageDict.Item("EngineStopped")
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict.Item("GensetOffLoad")

            ' Change language of Timers TabPage'
            TbPg_DevCnfgTmr.Text = languageDict.Item("Timers")

            ' Change language of Alarm Timers GroupBox'
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict.Item("AlarmTimers")
            ' The key is passed exactly as written, "InternittentAlarmRelay", so only a table
            ' entry with that spelling satisfies it.
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict.Item("InternittentAlarmRelay")
            ' Each timer caption is followed by its unit label. Fault hold off and alarm relay are
            ' in "sec", while the two flashing relay timers are in "min".
            Lbl_Cnfg_FltHldOf.Text = languageDict.Item("FaultHoldOff")
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_AlrmRly.Text = languageDict.Item("AlarmRelay")
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_FlshRlyOn.Text = languageDict.Item("FlashingRelayOn")
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict.Item("min")
            Lbl_Cnfg_FlshRlyOff.Text = languageDict.Item("FlashingRelayOff")
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict.Item("min")

            ' Change language of Display Dual Timers GroupBox'
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict.Item("Dual")
            ' Ten space characters are appended to the translated check box text. An
            ' eight-character translation, for instance, becomes an eighteen-character caption, so
            ' the control's text is always ten characters longer than its table entry.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict.Item("DualEquAging") & "          "

            ' Change language of Excercise TabPage'
            TbPg_DevCnfgExc.Text = languageDict.Item("Exercise")

            ' Change language of Excercise GroupBox'
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict.Item("Settings")
            ' The exercise group heading reads the generic "Settings" entry rather than an
            ' exercise-specific key.
            ChckBx_Cnfg_MdExrEnb.Text = languageDict.Item("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict.Item("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict.Item("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict.Item("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict.Item("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict.Item("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict.Item("Duration")
            ' The period list needs two items: 0 is "Weekly" and 1 is "Monthly".
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict.Item("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict.Item("Monthly")
            ' Seven week lists, Wk1 to Wk7, each need four items, "1.Week" to "4.Week" at indexes
            ' 0 to 3. Each key includes its number and dot, so the table holds four separate week
            ' entries.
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
            ' Seven day lists each need seven items, Monday at index 0 through Sunday at index 6.
            ' For example, index 4 is Friday. The weekly schedule labels below use the same seven
            ' day entries.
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

            ' Change language of Scheduler TabPage'
            TbPg_DevCnfgSchdl.Text = languageDict.Item("Scheduler")

            ' Change language of Weekly Scheduler GroupBox
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict.Item("WeeklySchedule")
            ' The weekly schedule day labels reuse the seven day keys, so they read the same as
            ' the exercise day lists.
            Lbl_Cnfg_WklySch_Mon.Text = languageDict.Item("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict.Item("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict.Item("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict.Item("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict.Item("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict.Item("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict.Item("Sunday")
            ' Each day has a pair of buttons, fourteen in all. The ...AllOn buttons show "AllAuto"
            ' and the ...AllOff buttons show "AllOff".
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

            ' Change language of Time TabPage'
            TbPg_DevCnfgTime.Text = languageDict.Item("Time")

            ' Change language of Time Adjust GroupBoxes'
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict.Item("DeviceTimeAdjust")
            ' The two time source radio buttons and the set button each read their own entry.
            ' "Set" is a short generic key.
            RdBtn_Cnfg_MdPcTm.Text = languageDict.Item("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict.Item("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict.Item("Set")
            ' The group caption joins two entries with a literal space. For example, "Local" and
            ' "Time" give "Local Time". The word order is fixed by the code, not by the table.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict.Item("Local") & " " & languageDict.Item("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict.Item("LocalTimeZone")
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict.Item("hour")

            ' Change language of Data Logging TabPage'
            TbPg_DevCnfgDataLog.Text = languageDict.Item("DataLogging")

            ' Change language of Period Group GroupBox'
            GrpBx_Cnfg_DtLog_Period.Text = languageDict.Item("DataLogging")
            ' Tab page and group box both read "DataLogging". The period unit is "sec".
            Lbl_Cnfg_DtLogPeriod.Text = languageDict.Item("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict.Item("sec")

            ' Change language of Generator Configuration Categories'
            ' Change language of Connection Type GroupBox'
            TbPg_GensCnfgCnt.Text = languageDict.Item("Topology")
            ' "ConnectionType" and "PhaseOrderCheck" are shared with the mains topology page.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict.Item("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict.Item("PhaseOrderCheck")
            ' The connection type list needs eight items, indexes 0 to 7. The mains list later
            ' uses the same eight keys in the same order, so both lists show identical options at
            ' identical positions.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict.Item("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict.Item("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict.Item("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict.Item("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict.Item("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict.Item("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict.Item("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict.Item("SinglePhase2Wire")

            ' Primary, secondary and tertiary value groups each set two "NominalVoltage" labels,
            ' phase to neutral and phase to phase, with "VPh-N" and "Hz" as unit text.
            TbPg_GensCnfgOpt.Text = languageDict.Item("Options")
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict.Item("PrimaryValues")
            Lbl_Cnfg_GnNomVlt1.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomFrq1.Text = languageDict.Item("NominalFrequency")
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict.Item("Hz")
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict.Item("SecondaryValues")
            Lbl_Cnfg_GnNomVlt2.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict.Item("NominalVoltage")
            Lbl_Cnfg_GnNomFrq2.Text = languageDict.Item("NominalFrequency")
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict.Item("Hz")

            ' GroupBox1 holds the tertiary values. Label229 and Label207 both read
            ' "NominalVoltage", Label224 reads "VPh-N", Label223 reads "NominalFrequency" and
            ' Label222 reads "Hz".
            GroupBox1.Text = languageDict.Item("TertiaryValues")
            Label229.Text = languageDict.Item("NominalVoltage")
            Label224.Text = languageDict.Item("VPh-N")
            Label207.Text = languageDict.Item("NominalVoltage")
            Label223.Text = languageDict.Item("NominalFrequency")
            Label222.Text = languageDict.Item("Hz")

            ' The transformer ratio label reads the generic "Ratio" entry.
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict.Item("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict.Item("Ratio")

            ' The hysteresis value is labelled with the "Voltage" key and a "VPh-N" unit.
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict.Item("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict.Item("VPh-N")

            ' Change language of Display TabPage'
            TbPg_GensCnfgDsp.Text = languageDict.Item("Display")

            ' Change language of Display Values Box'
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict.Item("DisplayedValues")
            ' The displayed values block pairs each caption with a unit label. Label116 and
            ' Label115 hold the third nominal voltage. The crank cutting key is passed exactly as
            ' spelled, "CrunkCuttingVoltage".
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict.Item("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict.Item("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict.Item("DisplayedValues")
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict.Item("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict.Item("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict.Item("VPh-N")
            Label116.Text = languageDict.Item("NominalVoltage-3")
            Label115.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict.Item("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict.Item("VPh-N")
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict.Item("CrunkCuttingVoltage")

            ' Change language of Timers TabPage'
            TbPg_GensCnfgTmr.Text = languageDict.Item("Timers")

            ' Change language of Gens Timers Box'
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict.Item("Timers")
            ' In this group every timer caption is followed by a "sec" unit label. The mains
            ' timers page later reuses the "VoltageFail" and "FrequencyFail" keys.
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

            ' Change language of Gens Delays Box'
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict.Item("Delays")
            ' Load add is in "sec" while load add-substract is in "min". The load management group
            ' later repeats this split with its own keys.
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict.Item("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict.Item("LoadAdd-Substract")
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict.Item("min")

            ' Change language of Voltage TabPage'
            TbPg_GensCnfgVolt.Text = languageDict.Item("Voltage")

            ' Change language of Gens Voltage Limit Box'
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict.Item("VoltageLimit")
            ' Each of the four limit keys is used twice. The Lbl_ labels and Label201 to 204 read
            ' the same entries, though not in numeric order: 201 is low shutdown, 204 low warning,
            ' 203 high warning and 202 high shutdown.
            Lbl_Cnfg_GnLVltShd.Text = languageDict.Item("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict.Item("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict.Item("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict.Item("HighVoltageShutdown")
            Label201.Text = languageDict.Item("LowVoltageShutdown")
            Label204.Text = languageDict.Item("LowVoltageWarning")
            Label203.Text = languageDict.Item("HighVoltageWarning")
            Label202.Text = languageDict.Item("HighVoltageShutdown")

            ' Six unit labels name the three voltage sets, phase to neutral and phase to phase,
            ' from "V1Ph-N" to "V3Ph-Ph". Each is a distinct entry.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict.Item("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict.Item("V1Ph-Ph")
            Label177.Text = languageDict.Item("V2Ph-N")
            Label142.Text = languageDict.Item("V2Ph-Ph")
            Label88.Text = languageDict.Item("V3Ph-N")
            Label86.Text = languageDict.Item("V3Ph-Ph")

            ' Change language of Gens Voltage Fail GroupBox'
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict.Item("VoltageFail")
            ' "Timer" is a generic key used by many fail and overrun groups on different pages.
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Gens Unbalanced Situation Groupbox'
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict.Item("UnbalanceSituation")
            ' The unbalance action label reads the generic "Action" entry, shared with the current
            ' unbalance group.
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict.Item("Action")
            ' The action list needs four items in the order None, ShutDown, LoadDump, Warning. The
            ' current unbalance list and the three service alarm level lists use the same order.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict.Item("Warning")

            ' Change language of Frequency TabPage'
            TbPg_GensCnfgFrq.Text = languageDict.Item("Frequency")

            ' Change language of Gens Frequency Limit Box'
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict.Item("FrequencyLimit")
            ' Four frequency limit captions each read their own entry, in the order low shutdown,
            ' low warning, high warning, high shutdown.
            Lbl_Cnfg_GnLFrqShd.Text = languageDict.Item("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict.Item("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict.Item("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict.Item("HighFrequencyShutdown")
            ' The frequency unit labels for the three sets read the distinct keys "Hz-1", "Hz-2"
            ' and "Hz-3", on Lbl_Cnfg_GnFrqLim_Unt, Label232 and Label238.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict.Item("Hz-1")
            Label232.Text = languageDict.Item("Hz-2")
            Label238.Text = languageDict.Item("Hz-3")

            ' Change language of Gens Frequency Fail Box'
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict.Item("Timer")
            ' Lbl_Cnfg_GnFrqFlTmr_Val receives the "sec" unit text, despite its name.
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict.Item("sec")

            ' Change language of Current TabPage'
            TbPg_GensCnfgCur.Text = languageDict.Item("Current")

            ' Change language of Current Transformer Box'
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict.Item("CurrentTransformer")
            ' The generator current transformer group labels both primary and secondary; the mains
            ' group later labels only primary.
            Lbl_Cnfg_GnCTPrm.Text = languageDict.Item("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict.Item("Secondary")

            ' Change language of Current Limit Box'
            GrpBx_Cnfg_Gens_Over.Text = languageDict.Item("CurrentLimit")
            ' Label89 carries the third overcurrent caption. The first two are named
            ' Lbl_Cnfg_GnOvrCur1 and 2.
            Lbl_Cnfg_GnOvrCur1.Text = languageDict.Item("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict.Item("OverCurrent2")
            Label89.Text = languageDict.Item("OverCurrent3")
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict.Item("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict.Item("OverCurrAlmLvl")
            ' This list needs two items, ShutDown at 0 and LoadDump at 1. The same words sit at 1
            ' and 2 in the four-item action lists, so list position differs even though text is
            ' shared.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict.Item("LoadDump")

            ' Change language of Unbalance Limit Box'
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict.Item("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict.Item("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict.Item("Action")
            ' The current unbalance list uses the same four items in the same order as the voltage
            ' unbalance list.
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict.Item("Warning")

            ' Change language of Gens Earth Current Box'
            GrpBx_Cnfg_Gens_CurEarth.Text = languageDict.Item("EarthCurrent")
            ' "EarthCurrXMFRPrim" and the other earth current keys are abbreviated forms, stored
            ' in the table under exactly these names.
            Lbl_Cnfg_GnEarthCurRatio.Text = languageDict.Item("EarthCurrXMFRPrim")
            Lbl_Cnfg_GnEarthCurChn.Text = languageDict.Item("EarthCurrChannel")
            CmbBx_Cnfg_GnEarthCurChn.Items(0) = languageDict.Item("Disable")
            ' Items 1 to 3 are built from a literal prefix and the "Channel" entry. For example,
            ' "Channel" becomes "2. Channel" at index 2. The number and dot are never translated,
            ' and item 0 reads "Disable".
            CmbBx_Cnfg_GnEarthCurChn.Items(1) = "1. " & languageDict.Item("Channel")
            CmbBx_Cnfg_GnEarthCurChn.Items(2) = "2. " & languageDict.Item("Channel")
            CmbBx_Cnfg_GnEarthCurChn.Items(3) = "3. " & languageDict.Item("Channel")
            Lbl_Cnfg_GnEarthCurAlmLmt.Text = languageDict.Item("EarthCurrAlmLimit")
            Lbl_Cnfg_GnEarthCurAlmLvl.Text = languageDict.Item("EarthCurrAlmLevel")
            ' The alarm level list needs two items. Item 0 uses "LoaddumpAlarm", a separate entry
            ' from "LoadDump", and item 1 uses "Warning".
            CmbBx_Cnfg_GnEarthCurAlmLvl.Items(0) = languageDict.Item("LoaddumpAlarm")
            CmbBx_Cnfg_GnEarthCurAlmLvl.Items(1) = languageDict.Item("Warning")
            Lbl_Cnfg_GnEarthCurFltDly.Text = languageDict.Item("EarthCurrFaultDel")
            Lbl_Cnfg_GnEarthCurFltDly_Unt.Text = languageDict.Item("sec")

            ' Change language of Load TabPage'
            TbPg_GensCnfgLoad.Text = languageDict.Item("Load")

            ' Change language of Reverse Power GroupBox'
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict.Item("ReversePower")
            ' Reverse power warning and load dump captions reuse the alarm level keys, followed by
            ' a timer caption and its "sec" unit.
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict.Item("Warning")
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict.Item("LoadDump")
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Overload GroupBox'
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict.Item("OverLoad")
            ' The overload limit caption reads the generic "Limit" entry, while the warning limit
            ' has its own "OverLoadWarnLimit" key.
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict.Item("Limit")
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict.Item("OverLoadWarnLimit")

            ' Change language of Load Shedding GroupBox'
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict.Item("LoadManagement")
            ' "LoadManagement" captions this group, the multi load tab page and tree node 1.8. The
            ' add delay is in "sec" and the add-substract delay in "min".
            Lbl_Cnfg_GnLdShLLim.Text = languageDict.Item("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict.Item("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict.Item("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict.Item("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict.Item("min")

            ' Change language of Multi Load Management TabPage'
            TbPg_GensCnfgMulLoad.Text = languageDict.Item("LoadManagement")

            ' Change language of Multi Load Management GroupBox'
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict.Item("MultiLoadManagement")
            ' The captions are not named after their texts: Lbl_Cnfg_GnLdAd1 shows
            ' "MultiLoadSubstract" and Lbl_Cnfg_GnLdSb1 shows "MultiLoadAdd". Further down, Sb4 is
            ' the substraction start, Ad5 the substraction wait and Sb5 the add start. Go by the
            ' key, not the control name, when changing one.
            Lbl_Cnfg_GnLdAd1.Text = languageDict.Item("MultiLoadSubstract")
            Lbl_Cnfg_GnLdSb1.Text = languageDict.Item("MultiLoadAdd")
            Lbl_Cnfg_GnLdSb4.Text = languageDict.Item("MultiLoadSubstractionStart")
            Lbl_Cnfg_GnLdSb4_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdAd5.Text = languageDict.Item("MultiLoadSubstractionWait")
            Lbl_Cnfg_GnLdAd5_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnLdSb5.Text = languageDict.Item("MultiLoadAddStart")
            Lbl_Cnfg_GnLdSb5_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnMulLdDly.Text = languageDict.Item("MultiLoadAddWait")
            Lbl_Cnfg_GnMulLdDly_Unt.Text = languageDict.Item("sec")

            ' Change language of Contactor Block TabPage'
            TbPg_GensetCnfgCircuitBraker.Text = languageDict.Item("ContactorBlock")

            ' Change language of GroupBox
            GrpBx_CircuitBraket_Timers.Text = languageDict.Item("ContactorBlock")
            ' Tab page and group both read "ContactorBlock". The contactor timer unit is "sec".
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict.Item("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Option GroupBox'
            GroupBox3.Text = languageDict.Item("Options")
            ' GroupBox3 is the generator options group. Label199 names the auxiliary alarm level,
            ' whose list needs two items, LoadDump and Warning.
            Label199.Text = languageDict.Item("GCBAuxiliaryAlarmLevel")
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict.Item("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict.Item("Warning")
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict.Item("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Circuit Breaker GroupBox'
            GroupBox4.Text = languageDict.Item("CircuitBraker")
            ' GroupBox4 pairs three breaker captions with "sec" units. The mains page's GroupBox5
            ' uses the same three keys.
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict.Item("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict.Item("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict.Item("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Mains Topology TabPage'
            TbPg_MainsCnfgCnt.Text = languageDict.Item("Topology")

            ' Change language of Connection Type GroupBox'
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict.Item("ConnectionType")
            ' The mains topology page mirrors the generator one: the same group keys and the same
            ' eight connection type items in the same order.
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict.Item("PhaseOrderCheck")
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict.Item("2Phase3WireL1-L2")
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict.Item("2Phase3WireL1-L3")
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict.Item("3Phase3Wire")
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict.Item("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict.Item("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict.Item("3Phase4WireStar")
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict.Item("3Phase4WireDelta")
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict.Item("SinglePhase2Wire")

            ' Change language of Timers TabPage'
            TbPg_MainsCnfgTmr.Text = languageDict.Item("Timers")

            ' Change language of Timers Box'
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict.Item("Timers")
            ' Only voltage fail and frequency fail timers exist on the mains side, both in "sec".
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict.Item("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict.Item("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Voltage TabPage'
            TbPg_MainsCnfgVolt.Text = languageDict.Item("Voltage")

            ' Change language of Mains Voltage Limit Box'
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict.Item("VoltageLimit")
            ' Mains limits use plain "LowVoltage" and "HighVoltage" rather than separate shutdown
            ' and warning keys.
            Lbl_Cnfg_MnLVltLim.Text = languageDict.Item("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict.Item("HighVoltage")
            ' The drop-out caption uses "InstMainsDrpOut", while its repeat on Label190 uses the
            ' shorter "DropOut".
            Lbl_Cnfg_MnVltDrp.Text = languageDict.Item("InstMainsDrpOut")
            Label191.Text = languageDict.Item("LowVoltage")
            Label189.Text = languageDict.Item("HighVoltage")
            Label190.Text = languageDict.Item("DropOut")
            ' The unit labels reuse the six voltage set keys from the generator voltage page. Here
            ' they sit on Lbl_Cnfg_VltLim_Unt1 and 2 and Label211, 209, 219 and 218.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict.Item("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict.Item("V1Ph-Ph")
            Label211.Text = languageDict.Item("V2Ph-N")
            Label209.Text = languageDict.Item("V2Ph-Ph")
            Label219.Text = languageDict.Item("V3Ph-N")
            Label218.Text = languageDict.Item("V3Ph-Ph")

            ' Change language of Mains Voltage Fail GroupBox'
            GrpBx_Cnfg_Mains_VltFail.Text = languageDict.Item("VoltageFail")
            ' The mains voltage fail timer uses the shared "Timer" and "sec" entries.
            Lbl_Cnfg_MnVltFl.Text = languageDict.Item("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict.Item("sec")

            ' Change language of Frequency TabPage'
            TbPg_MainsCnfgFrq.Text = languageDict.Item("Frequency")

            ' Change language of Mains Frequency Limit Box'
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict.Item("FrequencyLimit")
            ' Mains frequency limits have only low and high captions. The three set units sit on
            ' Label242, 234 and 228.
            Lbl_Cnfg_FrqLLim.Text = languageDict.Item("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict.Item("HighFrequency")
            Label242.Text = languageDict.Item("Hz-1")
            Label234.Text = languageDict.Item("Hz-2")
            Label228.Text = languageDict.Item("Hz-3")

            ' Change language of Frequency Fail'
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict.Item("FrequencyFail")
            ' The mains frequency fail timer uses the same shared "Timer" and "sec" entries.
            Lbl_Cnfg_FrqFlTmr.Text = languageDict.Item("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Current TabPage'
            TbPg_MainsCnfgCurr.Text = languageDict.Item("Current")

            ' Change language of Current Transformer Box'
            GrpBx_Cnfg_Mains_CurTrf.Text = languageDict.Item("CurrentTransformer")
            ' Only the primary side of the mains current transformer is labelled.
            Lbl_Cnfg_MainsCTPrm.Text = languageDict.Item("Primary")

            ' Change language of Contactor Block TabPage'
            TbPg_MainsContactorBlock.Text = languageDict.Item("ContactorBlock")

            ' Change language of GroupBox
            GroupBox2.Text = languageDict.Item("ContactorBlock")
            ' GroupBox2 is the mains contactor block group, with Label247 as its timer caption and
            ' Label246 as its unit.
            Label247.Text = languageDict.Item("ContactorTimer")
            Label246.Text = languageDict.Item("sec")

            ' Change language of Option GroupBox'
            GrpBx_Mains_ContactorBlockOptions.Text = languageDict.Item("Options")
            ' Label206 names the mains auxiliary alarm level. Its two-item list matches the
            ' generator one, and Label241 and Label233 are the fail timer caption and unit.
            Label206.Text = languageDict.Item("MCBAuxiliaryAlarmLevel")
            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict.Item("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict.Item("Warning")
            Label241.Text = languageDict.Item("ContactorFailTmr")
            Label233.Text = languageDict.Item("sec")

            ' Change language of Circuit Breaker GroupBox'
            GroupBox5.Text = languageDict.Item("CircuitBraker")
            ' GroupBox5 repeats the generator breaker keys on generic labels, each caption
            ' followed by its unit: Label245 and 240, Label244 and 237, Label243 and 236.
            Label245.Text = languageDict.Item("CBClsPls")
            Label240.Text = languageDict.Item("sec")
            Label244.Text = languageDict.Item("CBOpnPls")
            Label237.Text = languageDict.Item("sec")
            Label243.Text = languageDict.Item("UnderVoltTmr")
            Label236.Text = languageDict.Item("sec")

            ' Change language of Engine General Options TabPage'
            TbPg_EngineCnfgOpt.Text = languageDict.Item("Options")

            ' Change language of Speed GroupBox'
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict.Item("Speed")
            ' Three nominal speeds are captioned "NomRPM1" to 3. The third pair sits on Label121
            ' and Label110, all with the "Rpm" unit.
            Lbl_Cnfg_Rpm1.Text = languageDict.Item("NomRPM1")
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict.Item("Rpm")
            Lbl_Cnfg_Rpm2.Text = languageDict.Item("NomRPM2")
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict.Item("Rpm")
            Label121.Text = languageDict.Item("NomRPM3")
            Label110.Text = languageDict.Item("Rpm")

            ' Change language of Heating GroupBox'
            GrpBx_Cnfg_Eng_Heat.Text = languageDict.Item("Heating")
            ' Heating, starts and heating method groups each carry one or two captions.
            Lbl_Cnfg_HtTemp.Text = languageDict.Item("Temperature")

            ' Change language of Starts GroupBox'
            GrpBx_Cnfg_Eng_Strts.Text = languageDict.Item("Starts")
            Lbl_Cnfg_StrtNum.Text = languageDict.Item("Number")

            ' Change language of Heating Method GroupBox'
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict.Item("HeatingMethod")
            ' The heating method radio buttons read "Timer" and "TimerAndTemperature".
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict.Item("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict.Item("TimerAndTemperature")

            ' Change language of Engine Timers TabPage'
            TbPg_EngineCnfgTmr.Text = languageDict.Item("Timers")

            ' Change language of Timers GroupBox'
            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict.Item("Timers")
            ' Seventeen timer captions are set first, then seventeen unit labels in the same
            ' order. When adding a timer, put its caption and unit in matching positions in both
            ' runs.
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
            ' Only the engine start delay unit reads "min". Every other engine timer unit reads
            ' "sec".
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict.Item("min")
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict.Item("sec")
            ' This unit label is named Lbl_Cnfg_PriotToTransfer_Tmr_Unt, while its caption label
            ' is Lbl_Cnfg_PriorToTransfer_Tmr. Both are set.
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

            ' Change language of Engine Speed TabPage'
            TbPg_EngineCnfgSpd.Text = languageDict.Item("Speed")

            ' Change language of Limits GroupBox'
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict.Item("Rpm")
            ' The group heading reads the unit key "Rpm". The four short limit captions use
            ' abbreviated keys such as "ShtdwnLowLmt".
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict.Item("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict.Item("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict.Item("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict.Item("ShtdwnHighLmt")

            ' Change language of Speed Limits GroupBox'
            Label188.Text = languageDict.Item("ShutdownLowLimits")
            ' The long forms on Label188, 187, 180 and 122 are separate entries from the short
            ' captions above, though they name the same four limits.
            Label187.Text = languageDict.Item("WarningLowLimits")
            Label180.Text = languageDict.Item("WarningHighLimits")
            Label122.Text = languageDict.Item("ShutdownHighLimits")

            ' Speed units for the three sets are the distinct keys "Rpm-1" to "Rpm-3".
            Lbl_Cnfg_RpmLim_Val.Text = languageDict.Item("Rpm-1")
            Label205.Text = languageDict.Item("Rpm-2")
            Label210.Text = languageDict.Item("Rpm-3")

            ' Change language of RPM Fail GroupBox'
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict.Item("SpeedFail")
            ' The speed fail timer uses the shared "Timer" and "sec" entries.
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict.Item("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict.Item("sec")

            ' Change language of RPM OverSpeed GroupBox'
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict.Item("OverSpeed")
            ' The overspeed group has a single "Overshoot" caption.
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict.Item("Overshoot")

            ' The RPM measurement group carries a "FromFrequency" check box and a pole pair
            ' caption.
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict.Item("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict.Item("FromFrequency")
            Lbl_PolNum_Rpm.Text = languageDict.Item("AlternatorPolePair")

            ' Change language of MPU TabPage'
            TbPg_EngineCnfgMpu.Text = languageDict.Item("MPU")

            ' Change language of Magnetic Pickup GroupBox'
            GrpBx_Cnfg_Eng_MPU.Text = languageDict.Item("MagneticPickup")
            ' The MPU loss of signal keys are abbreviated, for example "LossSgnChck", and must
            ' match the table exactly.
            ChckBx_LosSgnl_Chck.Text = languageDict.Item("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict.Item("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict.Item("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict.Item("CrankTeethCount")

            ' Change language of Battery TabPage'
            TbPg_EngineCnfgBat.Text = languageDict.Item("Battery")

            ' Change language of Limits GroupBox'
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict.Item("VoltageLimits")
            ' Battery limits reuse the four generator voltage limit keys, here paired with "Vdc"
            ' unit labels.
            Lbl_Cnfg_ShtDwnLVLim_Bat.Text = languageDict.Item("LowVoltageShutdown")
            Lbl_Cnfg_WrnLVLim_Bat.Text = languageDict.Item("LowVoltageWarning")
            Lbl_Cnfg_WrnHVLim_Bat.Text = languageDict.Item("HighVoltageWarning")
            Lbl_Cnfg_ShtDwnHVLim_Bat.Text = languageDict.Item("HighVoltageShutdown")
            Lbl_Cnfg_ShtDwnLVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_WrnLVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_WrnHVLim_Bat_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_ShtDwnHVLim_Bat_Unt.Text = languageDict.Item("Vdc")

            ' Change language of Voltage Fail GroupBox'
            GrpBx_Cnfg_Eng_BatVltFail.Text = languageDict.Item("VoltageFail")
            ' The battery voltage fail timer is captioned "Timer" with a "sec" unit.
            Lbl_Cnfg_VFlTmr_Bat.Text = languageDict.Item("Timer")
            Lbl_Cnfg_VFlTmr_Bat_Unt.Text = languageDict.Item("sec")

            ' Change language of Battery Charge GroupBox'
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict.Item("Battery")
            ' The charge group heading reads "Battery", the same as its tab page. Charge voltage
            ' is in "Vdc" and charge run time in "min".
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict.Item("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict.Item("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict.Item("min")


            ' Change language of Charge TabPage'
            TbPg_EngineCnfgChrg.Text = languageDict.Item("Charge")

            ' Change language of Charge GroupBox'
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict.Item("ChargeVoltage")
            ' The charge input check box and the two low charge limits both use "Vdc" units.
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict.Item("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict.Item("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict.Item("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict.Item("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict.Item("Vdc")

            ' Change language of Charge Fail GroupBox'
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict.Item("ChargeVoltageFail")
            ' The charge fail delay uses the shared "Timer" and "sec" entries.
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict.Item("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict.Item("sec")

            ' Change language of Crank TabPage'
            TbPg_EngineCnfgCrnk.Text = languageDict.Item("Crank")

            ' Change language of Crank Cut GroupBox'
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict.Item("CrankCut")
            ' Of the four crank cut captions, only frequency, speed and charge voltage have unit
            ' labels set here. The voltage caption has no unit assignment in this block.
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict.Item("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict.Item("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict.Item("Speed")
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict.Item("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict.Item("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict.Item("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict.Item("Vdc")

            ' Change language of Crank GroupBox'
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict.Item("Crank")
            ' Crank timer and rest timer are both in "sec".
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict.Item("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict.Item("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict.Item("sec")

            ' Change language of Crank Cut with Oil Pressure GroupBox'
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict.Item("CrankCutWithOilPressure")
            ' The oil pressure crank cut block reuses "Enable" for its check box and "Delay" for
            ' its caption.
            ChckBx_CrnkCtWOilPrs.Text = languageDict.Item("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict.Item("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict.Item("sec")

            ' Change language of Oil Pump GroupBox'
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict.Item("OilPump")
            ' The oil pump group has a single stop pressure caption.
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict.Item("StopPressure")

            ' Change language of Fuel TabPage'
            TbPg_EngineCnfgFuel.Text = languageDict.Item("Fuel")

            ' Change language of Pump GroupBox'
            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict.Item("Pump")
            ' The fuel pump low and high limits are followed by a filling timer in "sec".
            Lbl_Cnfg_LLim_Pmp.Text = languageDict.Item("LowLimit")
            Lbl_Cnfg_HLim_Pmp.Text = languageDict.Item("HighLimit")
            Lbl_Cnfg_FillOutTmr.Text = languageDict.Item("FuelFillingTmr")
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict.Item("sec")

            ' Change language of Tank GroupBox'
            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict.Item("Tank")
            ' The tank capacity unit reads "Lts".
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict.Item("Capacity")
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict.Item("Lts")

            ' Change language of Consumption GroupBox'
            GrpBx_Cnfg_Eng_FlCns.Text = languageDict.Item("Consumption")
            ' The consumption group has a single hourly caption.
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict.Item("Hourly")

            ' Change language of Counters GroupBox'
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict.Item("Counters")
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict.Item("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict.Item("FuelLevCntUnit")
            Label87.Text = languageDict.Item("FuelPulseVol")
            ' The volume unit list needs two items: Liter at 0 and Gallon at 1.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict.Item("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict.Item("Gallon")
            Lbl_FuelCntType.Text = languageDict.Item("FuelCntType")
            ' The count type list needs two items: Filling at 0 and Consumption at 1.
            ' "Consumption" is also the consumption group heading.
            CmbBx_FuelCntType.Items(0) = languageDict.Item("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict.Item("Consumption")

            ' Change language of Coolant TabPage'
            TbPg_EngineCnfgCool.Text = languageDict.Item("Coolant")

            ' Change language of Cooler GroupBox'
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict.Item("Cooler")
            ' Cooler, heater, canopy fan and ambient fan all share the "Turn-On" and "Turn-Off"
            ' entries.
            Lbl_Cnfg_TOn_Colr.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict.Item("Turn-Off")

            ' Change language of Heater GroupBox'
            GrpBx_Cnfg_Eng_Heater.Text = languageDict.Item("Heater")
            ' Heater turn-on and turn-off captions read the same entries as the cooler.
            Lbl_Cnfg_TOn_Htr.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict.Item("Turn-Off")

            ' Change language of Fan Overrun GroupBox'
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict.Item("FanOverrun")
            ' The fan overrun timer is captioned "Timer" with a "sec" unit.
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict.Item("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict.Item("sec")

            ' Change language of Fans TabPage'
            TbPg_EngineCnfgFan.Text = languageDict.Item("Fans")

            ' Change language of Canopy Fan GroupBox'
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict.Item("CanopyFan")
            ' Canopy fan thresholds use the shared turn-on and turn-off text.
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict.Item("Turn-Off")

            ' Change language of Ambient Fan GroupBox'
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict.Item("AmbientFan")
            ' Ambient fan thresholds also use the shared text; its turn-off label is named
            ' Lbl_Cnfg__FnTOf_Amb, with a double underscore.
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict.Item("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict.Item("Turn-Off")

            ' Change language of Service TabPage'
            TbPg_EngineCnfgSrvc.Text = languageDict.Item("Service")

            ' Change language of Service1 GroupBox'
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict.Item("Service1")
            ' Each service group uses "Hoursto" and "Monthsto" with "hour" and "month" units. Only
            ' the heading and reset check box keys differ between the three groups.
            Lbl_Cnfg_HrTSrvc1.Text = languageDict.Item("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict.Item("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict.Item("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict.Item("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict.Item("month")
            ' The service alarm level list needs four items, None, ShutDown, LoadDump and Warning,
            ' in the same order as the unbalance action lists.
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict.Item("None")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict.Item("LoadDump")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict.Item("Warning")
            ' Each reset check box reads its own key, "RstSrv1" to "RstSrv3".
            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict.Item("RstSrv1")

            ' Change language of Service2 GroupBox'
            GrpBx_Cnfg_Eng_Srvc2.Text = languageDict.Item("Service2")
            ' Service 2 repeats service 1's captions and list, differing only in its heading and
            ' reset key.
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

            ' Change language of Service3 GroupBox'
            GrpBx_Cnfg_Eng_Srvc3.Text = languageDict.Item("Service3")
            ' Service 3 follows the same pattern as services 1 and 2.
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

            ' Change language of Options GroupBox'
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict.Item("Options")
            ' The service options group holds a single maintenance done check box.
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict.Item("MaintenanceDoneWarn")

            ' Change language of CAN TabPage'
            TbPg_EngineCnfgCan.Text = languageDict.Item("CAN")

            ' Change language of J1939 GroupBox'
            GrpBx_Cnfg_Eng_J1939.Text = languageDict.Item("J1939")
            ' The J1939 group reuses "Enable" for its check box. The SPN and FMI mask keys are
            ' separate from the event grid's "Spn" and "Fmi".
            ChckBx_CanEnb_J1939.Text = languageDict.Item("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict.Item("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict.Item("ECUType")
            ChckBx_CanDisECMSpeed.Text = languageDict.Item("DisECMSpeedCheck")
            ' The mask captions read "J1939SPNMask" and "J1939FMIMask", both prefixed with J1939.
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict.Item("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict.Item("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict.Item("J1939SpeedToggle")

            ' Change language of GroupBox'
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict.Item("J1939")
            ' The speed control group heading also reads "J1939", the same as the main CAN group.
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict.Item("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict.Item("MsgDly")
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict.Item("SpeedAbs")

            ' Change language of GroupBox'
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict.Item("J1939HighAirInletTemperature")
            ' The high air inlet group needs a two-item alarm type list, ShutDown and LoadDump,
            ' captioned "AlarmType".
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict.Item("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict.Item("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict.Item("AlarmType")
            ' Index 0 is ShutDown and index 1 is LoadDump, matching the overcurrent action list.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict.Item("LoadDump")

            ' Change language of GroupBox'
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict.Item("J1939LowCoolantLevel")
            ' The low coolant group has the same shape as the air inlet group: warning and
            ' shutdown captions plus the same two-item list.
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict.Item("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict.Item("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict.Item("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict.Item("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict.Item("LoadDump")

            ' Change language of Snd1 TabPage'
            TbPg_Snd1Cnfg.Text = languageDict.Item("Sender01")

            ' Change language of Snd1 GroupBoxes'
            GrpBx_Typ_Snd1.Text = languageDict.Item("Type")
            ' Each sender page sets nineteen captions: the tab page, four group boxes, ten labels,
            ' an edit button and four enable check boxes. All use identical keys; only the tab
            ' caption key changes with the sender number.
            Lbl_SndTyp_Snd1.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd1.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd1.Text = languageDict.Item("SenderGraph")
            ' The graph edit button reads the generic "Edit" entry, shared by all eight sender
            ' pages.
            Btn_GrphEdit_Snd1.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd1.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd1.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd1.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd1.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd1.Text = languageDict.Item("String")
            Lbl_StrName_Snd1.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd1.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd1.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd1.Text = languageDict.Item("Alarm-WarningLevel")
            ' The four enable check boxes run low alarm, low warning, high warning, high alarm.
            ' That is the same order in which the limit captions are listed elsewhere.
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd1.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd1.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd2 TabPage'
            TbPg_Snd2Cnfg.Text = languageDict.Item("Sender02")

            ' Change language of Snd2 GroupBoxes'
            GrpBx_Typ_Snd2.Text = languageDict.Item("Type")
            ' Sender 2 repeats sender 1's nineteen assignments with its own control names.
            Lbl_SndTyp_Snd2.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd2.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd2.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd2.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd2.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd2.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd2.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd2.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd2.Text = languageDict.Item("String")
            Lbl_StrName_Snd2.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd2.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd2.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd2.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd2.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd2.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd3 TabPage'
            TbPg_Snd3Cnfg.Text = languageDict.Item("Sender03")

            ' Change language of Snd3 GroupBoxes'
            GrpBx_Typ_Snd3.Text = languageDict.Item("Type")
            ' Sender 3 follows the same pattern.
            Lbl_SndTyp_Snd3.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd3.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd3.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd3.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd3.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd3.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd3.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd3.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd3.Text = languageDict.Item("String")
            Lbl_StrName_Snd3.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd3.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd3.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd3.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd3.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd3.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd4 TabPage'
            TbPg_Snd4Cnfg.Text = languageDict.Item("Sender04")

            ' Change language of Snd4 GroupBoxes'
            GrpBx_Typ_Snd4.Text = languageDict.Item("Type")
            ' Sender 4 follows the same pattern.
            Lbl_SndTyp_Snd4.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd4.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd4.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd4.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd4.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd4.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd4.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd4.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd4.Text = languageDict.Item("String")
            Lbl_StrName_Snd4.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd4.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd4.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd4.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd4.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd4.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd4.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd4.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd5 TabPage'
            TbPg_Snd5Cnfg.Text = languageDict.Item("Sender05")

            ' Change language of Snd5 GroupBoxes'
            GrpBx_Typ_Snd5.Text = languageDict.Item("Type")
            ' Sender 5 follows the same pattern.
            Lbl_SndTyp_Snd5.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd5.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd5.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd5.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd5.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd5.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd5.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd5.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd5.Text = languageDict.Item("String")
            Lbl_StrName_Snd5.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd5.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd5.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd5.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd5.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd5.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd5.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd5.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd6 TabPage'
            TbPg_Snd6Cnfg.Text = languageDict.Item("Sender06")

            ' Change language of Snd6 GroupBoxes'
            GrpBx_Typ_Snd6.Text = languageDict.Item("Type")
            ' Sender 6 follows the same pattern.
            Lbl_SndTyp_Snd6.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd6.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd6.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd6.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd6.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd6.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd6.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd6.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd6.Text = languageDict.Item("String")
            Lbl_StrName_Snd6.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd6.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd6.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd6.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd6.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd6.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd6.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd6.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd7 TabPage'
            TbPg_Snd7Cnfg.Text = languageDict.Item("Sender07")

            ' Change language of Snd7 GroupBoxes'
            GrpBx_Typ_Snd7.Text = languageDict.Item("Type")
            ' Sender 7 follows the same pattern.
            Lbl_SndTyp_Snd7.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd7.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd7.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd7.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd7.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd7.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd7.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd7.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd7.Text = languageDict.Item("String")
            Lbl_StrName_Snd7.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd7.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd7.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd7.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd7.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd7.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd7.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd7.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Snd8 TabPage'
            TbPg_Snd8Cnfg.Text = languageDict.Item("Sender08")

            ' Change language of Snd8 GroupBoxes'
            GrpBx_Typ_Snd8.Text = languageDict.Item("Type")
            ' Sender 8 is the last sender page, completing the eight.
            Lbl_SndTyp_Snd8.Text = languageDict.Item("Sender")
            Lbl_InpTyp_Snd8.Text = languageDict.Item("Input")
            Lbl_GrpEdit_Snd8.Text = languageDict.Item("SenderGraph")
            Btn_GrphEdit_Snd8.Text = languageDict.Item("Edit")
            GrpBx_Alrm_Snd8.Text = languageDict.Item("Alarm")
            Lbl_AlrmTyp_Snd8.Text = languageDict.Item("Type")
            Lbl_AlrmHndl_Snd8.Text = languageDict.Item("Handling")
            Lbl_OpnSndAlrm_Snd8.Text = languageDict.Item("OpenSender")
            GrpBx_Str_Snd8.Text = languageDict.Item("String")
            Lbl_StrName_Snd8.Text = languageDict.Item("SenderName")
            Lbl_StrLoAlrm_Snd8.Text = languageDict.Item("LowAlarm")
            Lbl_StrHiAlrm_Snd8.Text = languageDict.Item("HighAlarm")
            GrpBx_AlrmLvl_Snd8.Text = languageDict.Item("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd8.Text = languageDict.Item("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd8.Text = languageDict.Item("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd8.Text = languageDict.Item("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd8.Text = languageDict.Item("HighAlarmEnable")

            ' Change language of Digital Inputs Std01 Configuration'
            TbPg_DigINStd1Cnfg.Text = languageDict.Item("Std.Inputs(01-08)")
            ' The configuration tab pages use "Std.Inputs(..)" keys, distinct from the tree's
            ' "StandartInputs(..)". The standard pages set nine column headers each.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            ' Only the two standard input pages set a "Switch" header. The four extension pages
            ' set eight headers, without it.
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict.Item("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Inputs Std09 Configuration'
            TbPg_DigINStd2Cnfg.Text = languageDict.Item("Std.Inputs(09-12)")
            ' The 09-12 page sets the same nine headers as the 01-08 page.
            Lbl_DigINStd2Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINStd2Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINStd2Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINStd2Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINStd2Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINStd2Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINStd2Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINStd2Cnfg_Cap_Swtc.Text = languageDict.Item("Switch")
            Lbl_DigINStd2Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Inputs Ext01 Configuration'
            TbPg_DigINExt1Cnfg.Text = languageDict.Item("Ext.Inputs(13-20)")
            ' The extension pages use "Ext.Inputs(..)" keys and skip the switch column header.
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Inputs Ext02 Configuration'
            TbPg_DigINExt2Cnfg.Text = languageDict.Item("Ext.Inputs(21-28)")
            ' The second extension page uses the same eight headers.
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Inputs Ext03 Configuration'
            TbPg_DigINExt3Cnfg.Text = languageDict.Item("Ext.Inputs(29-36)")
            ' The third extension page uses the same eight headers.
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Inputs Ext04 Configuration'
            TbPg_DigINExt4Cnfg.Text = languageDict.Item("Ext.Inputs(37-44)")
            ' The fourth extension page uses the same eight headers.
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict.Item("Input")
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict.Item("InputFunction")
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict.Item("LcdString")
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict.Item("Latching")
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict.Item("Alarm")
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict.Item("Sampling")
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict.Item("Contact")
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict.Item("InputDelay")

            ' Change language of Digital Outputs Configuration'
            TbPg_DigOUTStdCnfg.Text = languageDict.Item("Std.Outputs(01-08)")
            ' The standard output page has one number and function header pair.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict.Item("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict.Item("OutputFunction")

            TbPg_DigOUTExt1Cnfg.Text = languageDict.Item("Ext.Outputs(09-24)")
            ' Each extension output page has two header pairs, No1/Fnc1 and No2/Fnc2, both reading
            ' "Output" and "OutputFunction".
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict.Item("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict.Item("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict.Item("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict.Item("OutputFunction")

            ' The second extension output page repeats the two-pair layout.
            TbPg_DigOUTExt2Cnfg.Text = languageDict.Item("Ext.Outputs(25-40)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict.Item("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict.Item("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict.Item("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict.Item("OutputFunction")

            ' The LED page uses "Leds(01-04)", the same key as tree node 6.3, with a single header
            ' pair.
            TbPg_DigOUTLedCnfg.Text = languageDict.Item("Leds(01-04)")
            Lbl_DigOUTLedCnfg_Cap_No.Text = languageDict.Item("Output")
            Lbl_DigOUTLedCnfg_Cap_Fnc.Text = languageDict.Item("OutputFunction")

            ' Change language of Communication Configuration Basic Options TabPage'
            TbPg_ComCnfgOpt1.Text = languageDict.Item("Basic")

            ' Change language of Modbus GroupBox'
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict.Item("Modbus")
            ' The Modbus address and TCP port captions read "Address" and "TCP/IPPort".
            Lbl_Cnfg_ModBusAdr.Text = languageDict.Item("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict.Item("TCP/IPPort")

            ' Change language of Timer GroupBox'
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict.Item("Timer")
            ' All three refresh and ping periods are in "sec".
            Lbl_Cnfg_WebRfrsh.Text = languageDict.Item("WebRefreshRate")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict.Item("RainbowRefreshRate")
            Lbl_Cnfg_PingPeriod.Text = languageDict.Item("PingPeriod")
            Lbl_Cnfg_WebRfrsh_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict.Item("sec")
            Lbl_Cnfg_PingPeriod_Unt.Text = languageDict.Item("sec")

            ' Change language of Modem GroupBox'
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict.Item("ModemGPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict.Item("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict.Item("BaudRate")
            ' The modem list needs six items, indexes 0 to 5, each with its own abbreviated key.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict.Item("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict.Item("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict.Item("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict.Item("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict.Item("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict.Item("IntMDMGPSonRS232")

            ' Change language of Engine Configuration GroupBox'
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict.Item("Engine")
            ' Label230 and Label231 carry latitude and longitude, next to serial number and site
            ' id.
            Lbl_Cnfg_EngSrlNum.Text = languageDict.Item("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict.Item("SiteId")
            Label230.Text = languageDict.Item("Latitude")
            Label231.Text = languageDict.Item("Longitude")

            ' Change language of Communication Configuration IPSettings Options TabPage'
            TbPg_ComCnfgOpt2.Text = languageDict.Item("IPSettings")

            ' Change language of WEB GroupBox'
            GrpBx_Cnfg_Comm_Web.Text = languageDict.Item("Web")
            ' The web group holds two enable check boxes and a port caption.
            ChckBx_Cnfg_WebCntrl.Text = languageDict.Item("ControlEnable")
            ChckBx_Cnfg_WebPrgrm.Text = languageDict.Item("ProgrammingEnable")
            Lbl_Cnfg_WebSrvrPort.Text = languageDict.Item("ServerTCP/IPPort")

            ' Change language of User IP Address GroupBox'
            GrpBx_Cnfg_Comm_UsrIPAdr.Text = languageDict.Item("UserIPMask")
            ' The three user IP captions read "IP#1" to "IP#3", the hash included in the keys.
            Lbl_Cnfg_UsrIpAdr1.Text = languageDict.Item("IP#1")
            Lbl_Cnfg_UsrIpAdr2.Text = languageDict.Item("IP#2")
            Lbl_Cnfg_UsrIpAdr3.Text = languageDict.Item("IP#3")

            ' Change language of Rainbow Server IP Address GroupBox'
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict.Item("RainbowServer")
            ' The two server address and port rows share one "Port" entry, also used by the email
            ' and SNTP groups.
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict.Item("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict.Item("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict.Item("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict.Item("Port")

            ' Change language of AnnIPAddre GroupBox'
            GrpBx_Cnfg_Comm_AnnIPAdr.Text = languageDict.Item("AnnIPAddr")

            ' Change language of Communication Configuration Email TabPage'
            TbPg_ComCnfgEmail.Text = languageDict.Item("Email")

            ' Change language of Email GroupBox'
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict.Item("Smtp")
            ' The SMTP group and the email group are captioned separately, "Smtp" and "Email". The
            ' latter shares its key with the tab page and tree node 7.2.
            Lbl_Cnfg_EMailPort.Text = languageDict.Item("Port")
            Lbl_Cnfg_EMailServer.Text = languageDict.Item("MailServerName")
            Lbl_Cnfg_EMailAccnt.Text = languageDict.Item("MailAccountName")
            Lbl_Cnfg_EMailPswrd.Text = languageDict.Item("MailAccountPassword")
            GrpBx_Cnfg_Comm_EMail.Text = languageDict.Item("Email")
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict.Item("EmailOnIPChange")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict.Item("EmailOnMainsChange")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict.Item("EmailOnEngineRun/Stop")
            ' The three recipient address captions read "Address1" to "Address3", without a hash.
            ' They are separate entries from "Address#1" and "Address#2".
            Lbl_Cnfg_EMailAdrs1.Text = languageDict.Item("Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict.Item("Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict.Item("Address3")

            ' Change language of Communication Configuration DNS TabPage'
            TbPg_ComCnfgDns.Text = languageDict.Item("DNS")

            ' Change language of DNS GroupBox'
            GrpBx_Cnfg_Comm_DNS.Text = languageDict.Item("DynamicDNS")
            ' The DNS group heading is "DynamicDNS", while the tab page uses "DNS".
            Lbl_Cnfg_DnsDmnNm.Text = languageDict.Item("DomainName")
            Lbl_Cnfg_DnsIpCnfrm.Text = languageDict.Item("IPConfirm.Addr.")
            Lbl_Cnfg_DnsMmbrs.Text = languageDict.Item("MembershipAddr.")
            Lbl_Cnfg_PingAddr.Text = languageDict.Item("PingAddress")
            ' These two labels use an Lblx_ prefix. "UserName" and "UserPassword" are also used by
            ' the APN group.
            Lblx_Cnfg_DnsUsrNm.Text = languageDict.Item("UserName")
            Lblx_Cnfg_DnsUsrPsw.Text = languageDict.Item("UserPassword")

            ' Change language of Communication Configuration GSM TabPage'
            TbPg_ComCnfgGsm.Text = languageDict.Item("GSM")

            ' Change language of Enable GroupBox'
            GrpBx_Cnfg_Comm_Misc.Text = languageDict.Item("Enable")
            ' The GSM enable group heading reads "Enable". Its eight check boxes each have their
            ' own key.
            ChckBx_Cnfg_GprsEnb.Text = languageDict.Item("GPRSConnectionEnable")
            ChckBx_Cnfg_SmsEnb.Text = languageDict.Item("SMSEnable")
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict.Item("SMSonMainsChange")
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict.Item("GPRStoRS485GatewayEnable")
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict.Item("SMSCommandsEnable")
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict.Item("SMSonIPChange")
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict.Item("SMSonEngineRun/Stop")
            ChckBx_Cnfg_GSMLocActive.Text = languageDict.Item("GSMLocationActive")

            ' Change language of Misc GroupBox'
            GrpBx_Cnfg_Comm_MiscGsm.Text = languageDict.Item("Miscellaneous")
            ' The GSM misc group reuses "Miscellaneous" and adds the SIM pin and service centre
            ' captions.
            Lbl_Cnfg_SimCPin.Text = languageDict.Item("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict.Item("ServiceCenterNo")


            ' Change language of APN GroupBox'
            GrpBx_Cnfg_Comm_Apn.Text = languageDict.Item("APN")
            ' APN captions are "Name", "UserName" and "UserPassword"; the last two are shared with
            ' the DNS page.
            Lbl_Cnfg_ApnNm.Text = languageDict.Item("Name")
            Lbl_Cnfg_ApnUsrNm.Text = languageDict.Item("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict.Item("UserPassword")

            ' Change language of SMS GroupBox'
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict.Item("SMSPhoneNumber")
            ' The four SMS number captions read "No#1" to "No#4".
            Lbl_Cnfg_MsgNum1.Text = languageDict.Item("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict.Item("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict.Item("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict.Item("No#4")

            ' Change language of Communication Configuration Ethernet TabPage'
            TbPg_ComCnfgEthr.Text = languageDict.Item("Ethernet")

            ' Change language of Enable GroupBox'
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict.Item("Ethernet")
            ' Tab page and group are both "Ethernet". The enable check box reuses "Enable".
            ChckBx_Cnfg_EthrntEnb.Text = languageDict.Item("Enable")
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict.Item("EthernettoRS485GatewayEnable")

            ' Change language of IPAddress GroupBox'
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict.Item("IPAddress")
            ' The three address captions each read their own entry.
            Lbl_Cnfg_NtwIpAdr.Text = languageDict.Item("NetworkIP")
            Lbl_Cnfg_GwyIpAdr.Text = languageDict.Item("GatewayIP")
            Lbl_Cnfg_IpSubMsk.Text = languageDict.Item("SubnetMask")

            ' Change language of SNTP GroupBox'
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict.Item("SNTPPrmtrs")
            ' The SNTP group reuses "Address#1", "Address#2" and "Port" from the server address
            ' group.
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict.Item("SNTPRefreshRate")
            Lbl_Cnfg_SNTPAdr1.Text = languageDict.Item("Address#1")
            Lbl_Cnfg_SNTPAdr2.Text = languageDict.Item("Address#2")
            Lbl_Cnfg_SNTPPort1.Text = languageDict.Item("Port")
            Lbl_Cnfg_SNTPPort2.Text = languageDict.Item("Port")

            ' Change language of Communication Configuration RS485 TabPage'
            TbPg_ComCnfgRS485.Text = languageDict.Item("RS485RS232")

            ' Change language of RS485 GroupBox'
            GrpBx_Cnfg_Comm_RS485.Text = languageDict.Item("RS485")
            ' The RS485 group heading reads "RS485", while the tab page reads "RS485RS232".
            ChckBx_Cnfg_Rs485Enb.Text = languageDict.Item("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict.Item("RS-485BaudRate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict.Item("ModbusMasterActive")

            ' Change language of NoBrakeTransfer TabPage'
            TbPg_NoBrakeTransfer.Text = LanguageDict.Item("NoBrakeTransfer")
            ' Change language of NoBreakTransfer GroupBox'
            GrBxCnt_NoBrakeTransfer_Frame.Text = LanguageDict.Item("NoBrakeTransfer")
            ' From here on the table is written as LanguageDict. Visual Basic identifiers are
            ' case-insensitive, so this is the same member as languageDict. "NoBrakeTransfer"
            ' captions the tab page, this group and tree node 8.0.
            chkBx_NoBrakeTransferEnable.Text = LanguageDict.Item("NoBrakeTransferEnable")
            ' Captions Label2 to Label15 are set first, then their unit labels. Lbl_VoltDiffChck
            ' is set between them but has no unit label assigned.
            Label2.Text = LanguageDict.Item("SysRsrvPwr")
            Label5.Text = LanguageDict.Item("SynchFailTimeout")
            Label7.Text = LanguageDict.Item("ContactorTimer")
            Label9.Text = LanguageDict.Item("MaxFrequencyDifference")
            Lbl_VoltDiffChck.Text = LanguageDict.Item("VoltDiffChck")
            Label11.Text = LanguageDict.Item("MaxVoltageDifference")
            Label13.Text = LanguageDict.Item("MaxPhAngDiff")
            Label15.Text = LanguageDict.Item("PhAngOffSet")
            ' Units pair with captions by position: Label3 kW, Label4 and Label6 sec, Label8 Hz,
            ' Label12 and Label14 Degree.
            Label3.Text = LanguageDict.Item("kW")
            Label4.Text = LanguageDict.Item("sec")
            Label6.Text = LanguageDict.Item("sec")
            Label8.Text = LanguageDict.Item("Hz")
            Label12.Text = LanguageDict.Item("Degree")
            Label14.Text = LanguageDict.Item("Degree")

            ' Change language of Options TabPage'
            TbPg_SynchronizationOptions.Text = LanguageDict.Item("SynchronizationOptions")
            ' Change language of Options GroupBox'
            GrBxCnt_SynchCommunication.Text = LanguageDict.Item("Communication")
            ' Label39, 75 and 41 caption the datalink settings. Label42 carries the baud rate unit
            ' "KBPS".
            Label39.Text = LanguageDict.Item("DeviceDatalinkAddress")
            Label75.Text = LanguageDict.Item("GensetNumberinSystem")
            Label41.Text = LanguageDict.Item("DatalinkBaudRate")
            Label42.Text = LanguageDict.Item("KBPS")
            ' The options group captions are set before their units, which follow a few lines
            ' below.
            GrBxCnt_SynchOptions.Text = LanguageDict.Item("Options")
            Label40.Text = LanguageDict.Item("UnitPriority")
            Label93.Text = LanguageDict.Item("NumberofMainsSynchronizationUnitsinSystem")
            Label49.Text = LanguageDict.Item("DwellTimeOut")
            Label50.Text = LanguageDict.Item("sec")
            Label48.Text = LanguageDict.Item("InsufficientStartupPowerAction")
            Label92.Text = LanguageDict.Item("MinimumGensetFailAction")
            Label96.Text = languageDict.Item("ExcLossAct")
            Label186.Text = languageDict.Item("LoadMngTyp")

            ' In this run each unit label is numbered one below its caption. For example, Label32
            ' "GensetActivePowerRate" takes Label31 "kW" and Label44 "MasterChangeDelay" takes
            ' Label43 "hour". Label95 and Label45 have no unit set.
            Label45.Text = LanguageDict.Item("SysStrOpt")
            Label32.Text = LanguageDict.Item("GensetActivePowerRate")
            Label34.Text = LanguageDict.Item("GensetReactivePowerRate")
            Label44.Text = LanguageDict.Item("MasterChangeDelay")
            Label47.Text = LanguageDict.Item("SysStrPow")
            Label95.Text = LanguageDict.Item("DeadBusbarLimit")
            Label83.Text = LanguageDict.Item("BusbarFailTmr")
            Lbl_Synch_BusbrRdy_Tmr.Text = LanguageDict.Item("BusbarRdyTmr")

            ' These units complete the pairs above: Label31 kW, 33 kVAr, 43 hour, 46 kW and 82
            ' sec, plus the busbar ready unit.
            Label31.Text = LanguageDict.Item("kW")
            Label33.Text = LanguageDict.Item("kVAr")
            Label43.Text = LanguageDict.Item("hour")
            Label46.Text = LanguageDict.Item("kW")
            Label82.Text = LanguageDict.Item("sec")
            Lbl_Synch_BusbrRdy_Tmr_Unt.Text = LanguageDict.Item("sec")

            ' Change language of GainOptions TabPage'
            TbPg_GainOptions.Text = LanguageDict.Item("SynchronizationGainOptions")
            ' Change language of GainOptions GroupBox'
            GrBxCnt_SynchPhaseGains.Text = LanguageDict.Item("PhaseGains")
            ' Five gain groups each set four labels from the same "GlobalGain", "PGain", "IGain"
            ' and "DGain" entries, so all twenty read alike.
            Label52.Text = LanguageDict.Item("GlobalGain")
            Label54.Text = LanguageDict.Item("PGain")
            Label56.Text = LanguageDict.Item("IGain")
            Label58.Text = LanguageDict.Item("DGain")
            ' The frequency gain labels run in descending number order, Label22 to Label16, unlike
            ' the ascending phase gain labels.
            GrBxCnt_SynchFrequencyGains.Text = LanguageDict.Item("FrequencyGains")
            Label22.Text = LanguageDict.Item("GlobalGain")
            Label20.Text = LanguageDict.Item("PGain")
            Label18.Text = LanguageDict.Item("IGain")
            Label16.Text = LanguageDict.Item("DGain")
            GrBxCnt_SynchVoltageGains.Text = LanguageDict.Item("VoltageGains")
            Label30.Text = LanguageDict.Item("GlobalGain")
            Label28.Text = LanguageDict.Item("PGain")
            Label26.Text = LanguageDict.Item("IGain")
            Label24.Text = LanguageDict.Item("DGain")
            GrBxCnt_SynchNominalFrequency.Text = LanguageDict.Item("NominalFrequencyGains")
            Label74.Text = LanguageDict.Item("GlobalGain")
            Label72.Text = LanguageDict.Item("PGain")
            Label70.Text = LanguageDict.Item("IGain")
            Label68.Text = LanguageDict.Item("DGain")
            GrBxCnt_SynchNominalVoltage.Text = LanguageDict.Item("NominalVoltageGains")
            Label66.Text = LanguageDict.Item("GlobalGain")
            Label64.Text = LanguageDict.Item("PGain")
            Label62.Text = LanguageDict.Item("IGain")
            Label60.Text = LanguageDict.Item("DGain")

            ' Change language of AnalogOutputs TabPage'
            TbPg_AnalogOutputs.Text = LanguageDict.Item("AnalogOutputs")
            ' Change language of AnalogOutputs GroupBox'
            GrBxCnt_SynchGovernorOutputs.Text = LanguageDict.Item("Governor")
            ' The governor group has low limit, gain, rest point and droop captions plus three
            ' check boxes.
            Label111.Text = LanguageDict.Item("GovernorOutLowLimit")
            Label108.Text = LanguageDict.Item("GovOutGain")
            Label106.Text = LanguageDict.Item("GovernorOutRestPoint")
            Label98.Text = LanguageDict.Item("GovernorOutDroop")
            chkBx_GovernorDroopEnable.Text = LanguageDict.Item("GovernorDroopEnable")
            chkBx_GovernorControlEnable.Text = LanguageDict.Item("GovernorControlEnable")
            chkBx_GovernorReversePolarity.Text = LanguageDict.Item("GovernorReversePolarity")
            ' The AVR group has a high limit caption where the governor group has "GovOutGain".
            ' The three check boxes match the governor's.
            GrBxCnt_SynchAVROutputs.Text = LanguageDict.Item("AVR")
            Label104.Text = LanguageDict.Item("AVROutLowLimit")
            Label102.Text = LanguageDict.Item("AVROutHighLimit")
            Label100.Text = LanguageDict.Item("AVROutRestPoint")
            Label114.Text = LanguageDict.Item("AVROutDroop")
            chkBx_AVRDroopEnable.Text = LanguageDict.Item("AVRDroopEnable")
            chkBx_AVRControlEnable.Text = LanguageDict.Item("AVRControlEnable")
            chkBx_AVRReversePolarity.Text = LanguageDict.Item("AVRReversePolarity")

            ' Change language of Soft Transfer TabPage'
            TbPg_SoftTransfer.Text = LanguageDict.Item("SoftTransfer")
            ' Change language of Soft Transfer GroupBox'
            GrBxCnt_SynchSoftTransfer.Text = LanguageDict.Item("SoftTransfer")
            ' Of the soft transfer values, only the timer has a unit label set, Label127 "sec".
            chkBx_SoftTransferEnable.Text = LanguageDict.Item("SoftTransferEnable")
            Label129.Text = LanguageDict.Item("SoftTransferTimer")
            Label126.Text = LanguageDict.Item("kWRamp")
            Label124.Text = LanguageDict.Item("kVArRamp")
            Label120.Text = LanguageDict.Item("RampOnHighLimit")
            Label118.Text = LanguageDict.Item("RampOffLowLimit")
            Label127.Text = LanguageDict.Item("sec")

            ' Change language of LoadSharing TabPage'
            TbPg_LoadSharing.Text = LanguageDict.Item("LoadSharing")
            ' Change language of LoadSharing GroupBox'
            GrBxCnt_SynchLoadSharing.Text = LanguageDict.Item("LoadSharing")
            ' The kW share and kVAr share gains use four entries each. The keys are passed exactly
            ' as written, including "KVArShareIGain" with a capital K next to "kVArSharePGain".
            ' The table must hold each spelling unless its lookup ignores case.
            Label143.Text = LanguageDict.Item("kWShareGlobalGain")
            Label140.Text = LanguageDict.Item("kWSharePGain")
            Label138.Text = LanguageDict.Item("kWShareIGain")
            Label136.Text = LanguageDict.Item("kWShareDGain")
            Label145.Text = LanguageDict.Item("kVArShareGlobalGain")
            Label134.Text = LanguageDict.Item("kVArSharePGain")
            Label132.Text = LanguageDict.Item("KVArShareIGain")
            Label130.Text = LanguageDict.Item("KVArShareDGain")
            ' The inhibit delay is paired with Label146 "sec", and the run/stop delay with
            ' Label161.
            Label147.Text = LanguageDict.Item("LoadManagementInhibitDelay")
            Label146.Text = LanguageDict.Item("sec")
            ' The three generator start and stop captions on Label153, 151 and 149 have no unit
            ' labels set here.
            Label153.Text = LanguageDict.Item("MoreGenDlyStr")
            Label151.Text = LanguageDict.Item("MoreGenQuickStr")
            Label149.Text = LanguageDict.Item("LessGenDlyStop")
            Label163.Text = languageDict.Item("GensetRun/StopDelay")
            Label161.Text = languageDict.Item("sec")

            ' Change language of PeakLopping TabPage'
            TbPg_PeakLopping.Text = LanguageDict.Item("PeakLopping")
            ' Change language of PeakLopping GroupBox'
            GrBxCnt_SynchPeakLopping.Text = LanguageDict.Item("PeakLopping")
            ' The peak lopping enable check box and its three power captions are followed by the
            ' start/stop delay on Label155 with Label154 "sec".
            chkBx_PeakLoppingEnable.Text = LanguageDict.Item("PeakLoppingEnable")
            Label162.Text = LanguageDict.Item("PeakLoppingMaxMainsPower")
            Label159.Text = LanguageDict.Item("PeakLoppingStartPower")
            Label157.Text = LanguageDict.Item("PeakLoppingStopPower")
            Label155.Text = languageDict.Item("PeakLoppStrStpDly")
            Label154.Text = languageDict.Item("sec")

            ' Change language of PowerExport TabPage'
            TbPg_PowerExport.Text = LanguageDict.Item("PowerExport")
            ' Change language of PowerExport GroupBox'
            GrBxCnt_SynchPowerExport.Text = LanguageDict.Item("PowerExport")
            ' Each transformer rate caption is followed by its unit, Label38 with Label37 kW and
            ' Label36 with Label35 kVAr.
            chkBx_PowerExportEnable.Text = LanguageDict.Item("PowerExportEnable")
            ' The exported power and ramp captions have no unit labels assigned in this block.
            Label38.Text = LanguageDict.Item("MainsXMFRActivePow.Rate")
            Label37.Text = LanguageDict.Item("kW")
            Label36.Text = LanguageDict.Item("MainsXMFRReactivePow.Rate")
            Label35.Text = LanguageDict.Item("kVAr")
            Label181.Text = LanguageDict.Item("ExportedPower")
            Lbl_ExpPowFactor.Text = LanguageDict.Item("ExportedPowerFactor")
            Lbl_MinExpPow.Text = LanguageDict.Item("MinExpPow")
            Lbl_ExpPowRamp.Text = LanguageDict.Item("ExpPowRamp")
            Lbl_FreqBarrier.Text = LanguageDict.Item("FreqBarrier")
            ' Eight command gain captions, four for kW and four for kVAr, each read their own
            ' entry.
            Label176.Text = languageDict.Item("CommandkWGGain")
            Label168.Text = languageDict.Item("CommandkWPGain")
            Label174.Text = languageDict.Item("CommandkWIGain")
            Label172.Text = languageDict.Item("CommandkWDGain")
            Label170.Text = languageDict.Item("CommandkVArGGain")
            Label165.Text = languageDict.Item("CommandkVArPGain")
            Label183.Text = languageDict.Item("CommandkVArIGain")
            Label185.Text = languageDict.Item("CommandkVArDGain")

            ' Change language of G59Protections TabPage'
            TbPg_G59Protections.Text = LanguageDict.Item("G59Protections")
            ' Change language of G59Protections GroupBox'
            GrBxCnt_SynchG59Protections.Text = LanguageDict.Item("G59Protections")
            ' The G59 captions are followed by units in the same order: Label198 sec, 196 kW, 194
            ' Hz/sec and 192 Degree.
            Label200.Text = LanguageDict.Item("ParallelCheckDelay")
            Label197.Text = LanguageDict.Item("MainsRevPowLmt")
            Label195.Text = LanguageDict.Item("R.o.C.o.F.Limit")
            Label193.Text = LanguageDict.Item("VectorShiftLimit")
            ' Label194 reads the "Hz/sec" entry, slash included.
            Label198.Text = LanguageDict.Item("sec")
            Label196.Text = LanguageDict.Item("kW")
            Label194.Text = LanguageDict.Item("Hz/sec")
            Label192.Text = LanguageDict.Item("Degree")

            ' Change language of UpDownPuls TabPage'
            TbPg_UpDownPlsOutput.Text = LanguageDict.Item("UpDownPlsOutput")
            ' Change language of UpDownPuls GroupBox'
            GrpBx_Synch_UpDownPlsOutput.Text = LanguageDict.Item("UpDownPlsOutput")
            ' These speed and voltage pulse captions are the last lookups in the method. They are
            ' updated only if every earlier assignment succeeded.
            Lbl_SpeedPulseMin.Text = LanguageDict.Item("SpeedPlsMin")
            Lbl_SpeedPulseMax.Text = LanguageDict.Item("SpeedPlsMax")
            Lbl_SpeedPulseDelay.Text = LanguageDict.Item("SpeedPlsDelay")
            ' The voltage pulse minimum, maximum and delay mirror the speed pulse captions, with
            ' no unit labels set.
            Lbl_VoltPulseMin.Text = LanguageDict.Item("VoltPlsMin")
            Lbl_VoltPulseMax.Text = LanguageDict.Item("VoltPlsMax")
            Lbl_VoltPulseDelay.Text = LanguageDict.Item("VoltPlsDelay")

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
