' Translates the main form's captions into the language held in languageDict, a string lookup
' shared across the form's partial class that must be filled before ChangeComponentLanguage runs.
' The method reads one fixed key per caption and writes the result into menus, buttons, labels,
' check boxes, tab pages, tree nodes, combo box entries, chart titles and grid headers, section by
' section in the order the panels appear. Many targets are reached by position, so the form layout
' and these indexes must agree. All assignments share one Try with an empty Catch, so a failure
' silently stops translation at that line.
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Reflection
Imports WMPLib

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds every caption it touches from the current contents of languageDict, without reading
    ''' the old captions, so a second call after the lookup has been refilled switches the whole
    ''' form to the new language, and repeated calls with the same lookup give the same result. It
    ''' has no parameters and no return value: the language is decided only by what was loaded into
    ''' languageDict beforehand. Because it writes straight into control properties, it has to run
    ''' on the thread that owns the form, as any WinForms control access must.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' One handler covers the whole method, so line order matters. If any lookup or any index
        ' below throws, control jumps to the empty Catch, every later assignment is skipped, and
        ' those controls keep whatever text they had, while the earlier ones already show the new
        ' language. For example, a throw at the Harmonics chart title leaves the alarm, counter
        ' and all configuration panels in their previous language with no message. A new
        ' assignment that might throw therefore affects everything written after it.
        Try
            '------------- Control Pnl Menu ButtonsI -------------
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            ' The keys are fixed English identifiers, not the displayed words. One key can feed
            ' many controls: ReadFromDevice is used again for the event log read button and
            ' WriteToFile for the event log write button, so editing one entry in the language
            ' data changes every control that reads that key, and renaming a key here means the
            ' language data must carry the new name.
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            Btn_WrToFile.Text = languageDict("WriteToFile")

            'Form Menus
            FileToolStripMenuItem.Text = languageDict("File")
            ' Menu items are set through their own Text, one by one; changing a parent item's
            ' caption does not change any of its child items, which is why the File menu and its
            ' Exit entry each need a line.
            ExitToolStripMenuItem.Text = languageDict("Exit")

            ' The Tools menu and its entries are set individually, including the Enable and
            ' Disable items nested under the password item; each nested item needs its own line,
            ' since nothing here walks a menu's children.
            ToolsToolStripMenuItem.Text = languageDict("Tools")
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")
            LanguageToolStripMenuItem.Text = languageDict("Language")
            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")
            ' Last menu caption. A menu item added to the form later needs its own line in this
            ' list, otherwise it keeps its layout text in every language, because nothing here
            ' enumerates menu items.
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")
            '-----------------------------------------------------------------

            '------------ Control Pnl SCADA ------------------------
            '-------- Main Panel -------
            TbPg_ScadaMain.Text = languageDict("Scada")
            ' Tab page headers change through TabPage.Text. These two are the top-level SCADA and
            ' configuration pages; their child pages are translated further down, each with its
            ' panel.
            TbPg_ConfigMain.Text = languageDict("Configuration")
            '-------- TreeView Scada --------------
            TrVw_MainScd.Nodes(0).Text = languageDict("General")
            ' Scada tree nodes are addressed only by position: index 1 must be the mains node,
            ' index 12 the user outputs node, and so on. Inserting, removing or reordering a root
            ' node shifts every following caption onto the wrong node, and an index past the last
            ' root throws, which through the shared Catch stops the rest of the method. The tree
            ' needs at least 13 root nodes for this block to finish.
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine")
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs")
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs")
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics")
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms")
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters")
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog")
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage")
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")
            '------ TreeView Configuration -------
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")
            ' The configuration tree is two levels deep. Nodes(0) is a root and Nodes(0).Nodes(k)
            ' its children, with each child index counted within its own parent, so
            ' Nodes(0).Nodes(7) is the eighth child of the first root. Both levels must match the
            ' tree's order exactly, and the first root needs at least eight children here.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("Time")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("DataLogging")
            ' The Generator root has ten children at indexes 0 to 9. Options and Timers reuse the
            ' same keys as under the first root, so one translation of those keys appears under
            ' several roots of the tree.
            TrVw_MainConfig.Nodes(1).Text = languageDict("Generator")
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict("Display")
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict("Current")
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict("Load")
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict("LoadManagement")
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict("ContactorBlock")
            ' Mains uses six children, 0 to 5. Its keys match those under Generator, but the
            ' indexes differ because Mains has fewer children, so an index copied from the
            ' generator block would land on a different node here.
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("Current")
            TrVw_MainConfig.Nodes(2).Nodes(5).Text = languageDict("ContactorBlock")

            ' Engine root at index 3 with twelve children, 0 to 11; the last three are Fans,
            ' Service and CAN, matching the engine tab pages translated later.
            TrVw_MainConfig.Nodes(3).Text = languageDict("Engine")
            TrVw_MainConfig.Nodes(3).Nodes(0).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(3).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(3).Nodes(2).Text = languageDict("Speed")
            TrVw_MainConfig.Nodes(3).Nodes(3).Text = languageDict("MPU")
            TrVw_MainConfig.Nodes(3).Nodes(4).Text = languageDict("Battery")
            TrVw_MainConfig.Nodes(3).Nodes(5).Text = languageDict("Charge")
            TrVw_MainConfig.Nodes(3).Nodes(6).Text = languageDict("Crank")
            TrVw_MainConfig.Nodes(3).Nodes(7).Text = languageDict("Fuel")
            TrVw_MainConfig.Nodes(3).Nodes(8).Text = languageDict("Coolant")
            TrVw_MainConfig.Nodes(3).Nodes(9).Text = languageDict("Fans")
            TrVw_MainConfig.Nodes(3).Nodes(10).Text = languageDict("Service")
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict("CAN")

            ' The eight sender children map directly onto keys Sender01 to Sender08: child index k
            ' reads key Sender0 followed by k+1, so Nodes(4).Nodes(3) shows the entry for
            ' Sender04.
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")
            TrVw_MainConfig.Nodes(4).Nodes(3).Text = languageDict("Sender04")
            TrVw_MainConfig.Nodes(4).Nodes(4).Text = languageDict("Sender05")
            TrVw_MainConfig.Nodes(4).Nodes(5).Text = languageDict("Sender06")
            TrVw_MainConfig.Nodes(4).Nodes(6).Text = languageDict("Sender07")
            TrVw_MainConfig.Nodes(4).Nodes(7).Text = languageDict("Sender08")

            ' Children 0 and 1 are the standard input groups, 2 to 5 the extension groups. The
            ' numeric ranges in these keys, such as 13-20, are part of the key itself, so the
            ' range shown on screen is whatever the language entry stores for that key.
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("StandartInputs(09-12)")
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(13-20)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(21-28)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(29-36)")
            TrVw_MainConfig.Nodes(5).Nodes(5).Text = languageDict("ExtensionInputs(37-44)")

            ' Four output children, indexes 0 to 3, the last one being the LED group; the same
            ' keys come back later for the output status and output configuration tab pages.
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(01-08)")
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(09-24)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(25-40)")
            TrVw_MainConfig.Nodes(6).Nodes(3).Text = languageDict("Leds(01-04)")

            ' Communication root at index 7 with seven children, 0 to 6. The RS485RS232 key is
            ' also used for the matching tab page, so node and page captions stay worded alike.
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("DNS")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Ethernet")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("RS485RS232")

            ' Synchronization is the ninth root (index 8) with ten children, 0 to 9, so the
            ' configuration tree must hold at least nine roots for this block to complete.
            TrVw_MainConfig.Nodes(8).Text = languageDict("Synchronization")
            TrVw_MainConfig.Nodes(8).Nodes(0).Text = languageDict("NoBrakeTransfer")
            TrVw_MainConfig.Nodes(8).Nodes(1).Text = languageDict("SynchronizationOptions")
            TrVw_MainConfig.Nodes(8).Nodes(2).Text = languageDict("SynchronizationGainSettings")
            TrVw_MainConfig.Nodes(8).Nodes(3).Text = languageDict("AnalogOutputs")
            TrVw_MainConfig.Nodes(8).Nodes(4).Text = languageDict("SoftTransfer")
            TrVw_MainConfig.Nodes(8).Nodes(5).Text = languageDict("LoadSharing")
            TrVw_MainConfig.Nodes(8).Nodes(6).Text = languageDict("PeakLopping")
            TrVw_MainConfig.Nodes(8).Nodes(7).Text = languageDict("PowerExport")
            TrVw_MainConfig.Nodes(8).Nodes(8).Text = languageDict("G59Protection")
            TrVw_MainConfig.Nodes(8).Nodes(9).Text = languageDict("UpDownPlsOutput")

            '-------- Panel General --------
            TbPg_General.Text = languageDict("General")
            ' Buttons
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant()
            ' Front-panel button captions are upper-cased after the lookup with ToUpperInvariant,
            ' which uses culture-independent casing rules, so the result does not depend on the
            ' PC's regional settings; a lowercase i always becomes a plain capital I. The language
            ' data can therefore store these words in normal case.
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant()
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant()
            Lbl_PnlBtn_Man.Text = languageDict("Man").ToUpperInvariant()
            ' The Run button reads its own key, Run_Big, and is not upper-cased, so its casing is
            ' exactly what the language data stores for that key.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant()
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant()
            ' Mains Group
            Lbl_Gnrl_Mains.Text = languageDict("Mains")
            ' A colon is appended in code, so the entries are stored without punctuation and the
            ' same key can serve places that show none, such as the detail pages. If the entry for
            ' Freq were Frequency, this label would read Frequency:.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") & ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") & ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") & ":"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") & ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") & ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") & ":"
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") & ":"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") & ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") & ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") & ":"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") & ":"
            ' Gens Group
            Lbl_Gnrl_Gens.Text = languageDict("Genset")
            ' The generator column repeats the mains keys one for one, so both columns always show
            ' the same wording; only the target labels differ.
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict("VL1-N") & ":"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict("VL2-N") & ":"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict("VL3-N") & ":"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict("IL1-N") & ":"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict("IL2-N") & ":"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict("IL3-N") & ":"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict("Freq") & ":"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict("PTot") & ":"
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict("QTot") & ":"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict("STot") & ":"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict("PFTot") & ":"
            ' Engine Group
            Lbl_Gnrl_Engn.Text = languageDict("Engine")
            ' Engine summary captions also get a trailing colon. Their keys are short forms such
            ' as EngineTemp, separate from the long EngineTemperature used on the engine page, so
            ' the two pages can be worded differently.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") & ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") & ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") & ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") & ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") & ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") & ":"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") & ":"
            ' Lbl_GnrlGens_Nm_TotkWh is set inside this engine block even though its name carries
            ' the Gens prefix, so look for it here rather than among the generator labels.
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") & ":"
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") & ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") & ":"
            ' Alarm Group
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")
            '-------- Panel Mains --------
            TbPg_MainsScd.Text = languageDict("Mains")
            ' Voltages
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            ' Mains detail page: phase-to-neutral and phase-to-phase headings use separate keys,
            ' while the four Total labels in this panel all share one key.
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            ' Currents
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            ' Frequency
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            ' Unlike the summary page, the detail page labels get no colon appended, even where
            ' they read the same keys.
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            ' Active Power
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")
            ' The active, reactive and apparent power and power factor Total labels all read the
            ' key Total; what each total refers to is carried by the heading above it, not by this
            ' text.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")
            ' Reactive Power
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")
            ' Apparent Power
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")
            ' PowerFactor
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")
            '-------- Panel Gens --------
            TbPg_GenScd.Text = languageDict("Generators")
            ' Voltages
            Lbl_Gen_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            ' The generator detail page mirrors the mains page key for key, so a change to any of
            ' these keys alters both pages identically.
            Lbl_Gen_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            ' Currents
            Lbl_Gen_Cap_Cur.Text = languageDict("Currents")
            ' Frequency
            Lbl_Gen_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            Lbl_Gen_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Gen_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            ' Active Power
            Lbl_Gen_Cap_P.Text = languageDict("ActivePower(P)")
            Lbl_Gen_Nm_kW_Tot.Text = languageDict("Total")
            ' Reactive Power
            Lbl_Gen_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict("Total")
            ' Apparent Power
            Lbl_Gen_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict("Total")
            ' PowerFactor
            Lbl_Gen_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict("Total")

            '-------- Panel Engine --------
            TbPg_EngineScd.Text = languageDict("Engine")
            ' Engine page captions use the long keys, with no colon appended.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")
            '-------- Panel Digital Inputs --------
            TbPg_DigINScd.Text = languageDict("DigitalInputs")
            ' Status inputs are split over six tab pages. Each page sets three column headings on
            ' its own numbered labels, then one label per input, each of which gets the generic
            ' DigitalInput caption.
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            ' The heading labels carry numbered names rather than descriptive ones, and every page
            ' uses a different trio, so adding or copying a page block means locating the right
            ' label names, not just changing a number.
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")
            ' The second page covers inputs 9 to 12 only, so just four per-input labels follow.
            TabPage2.Text = languageDict("StandartInputs(09-12)")
            Label227.Text = languageDict("InputNumber")
            Label226.Text = languageDict("FunctionName")
            Label225.Text = languageDict("State")
            Lbl_Input_fnc_9.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_10.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_11.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_12.Text = languageDict("DigitalInput")
            ' The extension pages take eight inputs each, 13-20, 21-28, 29-36 and 37-44, which
            ' together with the standard pages accounts for the 44 labels Lbl_Input_fnc_1 to
            ' Lbl_Input_fnc_44 in this section.
            TabPage3.Text = languageDict("ExtensionInputs(13-20)")
            Label254.Text = languageDict("InputNumber")
            Label253.Text = languageDict("FunctionName")
            Label252.Text = languageDict("State")
            Lbl_Input_fnc_13.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_14.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_15.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_16.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_17.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_18.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_19.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_20.Text = languageDict("DigitalInput")
            TabPage4.Text = languageDict("ExtensionInputs(21-28)")
            Label281.Text = languageDict("InputNumber")
            Label280.Text = languageDict("FunctionName")
            Label279.Text = languageDict("State")
            Lbl_Input_fnc_21.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_22.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_23.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_24.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_25.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_26.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_27.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_28.Text = languageDict("DigitalInput")
            TabPage5.Text = languageDict("ExtensionInputs(29-36)")
            Label308.Text = languageDict("InputNumber")
            Label307.Text = languageDict("FunctionName")
            Label306.Text = languageDict("State")
            Lbl_Input_fnc_29.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_30.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_31.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_32.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_33.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_34.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_35.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_36.Text = languageDict("DigitalInput")
            TabPage6.Text = languageDict("ExtensionInputs(37-44)")
            Label335.Text = languageDict("InputNumber")
            Label334.Text = languageDict("FunctionName")
            Label333.Text = languageDict("State")
            Lbl_Input_fnc_37.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_38.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_39.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_40.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_41.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_42.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_43.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_44.Text = languageDict("DigitalInput")

            '-------- Panel Digital Outputs --------
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")
            ' Output status pages hold 8, 16 and 16 outputs, covering Lbl_Output_fnc_1 to
            ' Lbl_Output_fnc_40; each output label starts with the generic DigitalOutput caption.
            TabPage7.Text = languageDict("StandartOutputs(01-08)")
            Label347.Text = languageDict("OutputNumber")
            Label346.Text = languageDict("FunctionName")
            Label345.Text = languageDict("State")
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_5.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_6.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_7.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_8.Text = languageDict("DigitalOutput")
            TabPage8.Text = languageDict("StandartOutputs(09-24)")
            Label374.Text = languageDict("OutputNumber")
            Label373.Text = languageDict("FunctionName")
            Label372.Text = languageDict("State")
            Lbl_Output_fnc_9.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_10.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_11.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_12.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_13.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_14.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_15.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_16.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_17.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_18.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_19.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_20.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_21.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_22.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_23.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_24.Text = languageDict("DigitalOutput")
            TabPage9.Text = languageDict("StandartOutputs(25-40)")
            Label449.Text = languageDict("OutputNumber")
            Label448.Text = languageDict("FunctionName")
            Label447.Text = languageDict("State")
            Lbl_Output_fnc_25.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_26.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_27.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_28.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_29.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_30.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_31.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_32.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_33.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_34.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_35.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_36.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_37.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_38.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_39.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_40.Text = languageDict("DigitalOutput")


            '-------- Panel Analog Inputs --------
            TbPg_AnINScd.Text = languageDict("AnalogInputs")
            ' The analog input page has two value columns that both read the key Value, and all
            ' eight input rows start with the generic InputFunction caption.
            Lbl_AnIN_Cap_No.Text = languageDict("Input")
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")
            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN4.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN5.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN6.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN7.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN8.Text = languageDict("InputFunction")
            '-------- Panel Harmonics --------
            TbPg_HarmScd.Text = languageDict("Harmonics")
            ' Harmonics captions include the two charts.
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            ' Titles.Item(0) and ChartAreas(0) require each chart to have at least one title and
            ' one chart area already; if either is missing the index throws and the shared Catch
            ' skips everything after this point. Only AxisX of the first area gets a title here,
            ' so any other axis or area keeps its existing text.
            THDChart.Titles.Item(0).Text = languageDict("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")
            ScopeChart.Titles.Item(0).Text = languageDict("ScopeMeter")
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")

            '-------- Panel Alarms --------
            TbPg_AlarmScd.Text = languageDict("Alarms")
            ' Three alarm severity headings; the same ShutDown, LoadDump and Warning keys return
            ' in the event-enable check boxes and in several alarm-level combos, so they translate
            ' consistently across panels.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")

            '-------- Panel Counters --------
            TbPg_CntrsScd.Text = languageDict("Counters")
            ' Counter table headings. The key Counters serves both the tab caption and the column
            ' heading, so both always read the same.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")
            ' Counter names, one label each, in the same order as the rows on the panel.
            Lbl_Cntrs_GensRun_Str.Text = languageDict("GeneratorRuns")
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict("GeneratorCranks")
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict("GeneratorOnLoad")
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours")
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict("GeneratorTotalActivePower")
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict("GeneratorTotalReactivePower(Inductive)")
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict("GeneratorTotalReactivePower(Capacitive)")
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict("HoursToEngineService1")
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict("DaysToEngineService1")
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict("HoursToEngineService2")
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict("DaysToEngineService2")
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict("HoursToEngineService3")
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict("DaysToEngineService3")
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh")
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)")
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)")
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict("ExportedKWh")
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict("FuelFillingCnt")
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict("FuelConsumption")
            ' Five single-counter reset buttons share the key CounterReset, while
            ' btn_EngineRunHours_write reads SetEngineRunHours; the key, not the button's name,
            ' decides the caption.
            Btn_Rst_GenRun.Text = languageDict("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset")
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset")
            ' The three service buttons and the Set buttons each use dedicated keys, some
            ' abbreviated with dots, for example SetM.Tot.KVArh(Ind); these keys must match the
            ' language data exactly, punctuation included.
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset")
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh")
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")
            ' Panel Event Log
            TbPg_EvntLogScd.Text = languageDict("EventLog")
            ' The event log buttons reuse ReadFromDevice and WriteToFile from the main command
            ' buttons, keeping both places worded alike.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")

            ' Event grid headers are set by column index. The grid's column order must match these
            ' keys; adding or moving a column means renumbering these lines, and an index past the
            ' last column throws and ends the method at this point.
            DtGrdVw_Event.Columns(0).HeaderText = languageDict("EventNo")
            DtGrdVw_Event.Columns(1).HeaderText = languageDict("Event")
            DtGrdVw_Event.Columns(2).HeaderText = languageDict("Date-Time")
            DtGrdVw_Event.Columns(3).HeaderText = languageDict("Mode")
            DtGrdVw_Event.Columns(4).HeaderText = languageDict("State")
            DtGrdVw_Event.Columns(5).HeaderText = languageDict("MainsVoltage")
            DtGrdVw_Event.Columns(6).HeaderText = languageDict("MainsFreq.")
            DtGrdVw_Event.Columns(7).HeaderText = languageDict("GensetVoltage")
            DtGrdVw_Event.Columns(8).HeaderText = languageDict("GensetCurrent")
            DtGrdVw_Event.Columns(9).HeaderText = languageDict("GensetFreq.")
            DtGrdVw_Event.Columns(10).HeaderText = languageDict("GensetTot.Act.Pow.")
            DtGrdVw_Event.Columns(11).HeaderText = languageDict("GensetTot.Pf")
            DtGrdVw_Event.Columns(12).HeaderText = languageDict("OilPressure")
            DtGrdVw_Event.Columns(13).HeaderText = languageDict("EngineTemperature")
            DtGrdVw_Event.Columns(14).HeaderText = languageDict("FuelLevel")
            DtGrdVw_Event.Columns(15).HeaderText = languageDict("OilTemperature")
            DtGrdVw_Event.Columns(16).HeaderText = languageDict("CanopyTemperature")
            DtGrdVw_Event.Columns(17).HeaderText = languageDict("AmbientTemperature")
            DtGrdVw_Event.Columns(18).HeaderText = languageDict("EngineSpeed")
            DtGrdVw_Event.Columns(HarmChnIxMax).HeaderText = languageDict("BatteryVoltage")
            DtGrdVw_Event.Columns(20).HeaderText = languageDict("ChargeVoltage")
            DtGrdVw_Event.Columns(21).HeaderText = languageDict("EngineHours")
            DtGrdVw_Event.Columns(22).HeaderText = languageDict("AirFilterDiff.Pressure")
            DtGrdVw_Event.Columns(23).HeaderText = languageDict("AmbientAirTemperature")
            DtGrdVw_Event.Columns(24).HeaderText = languageDict("ExhaustGasTemperature")
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")
            ' Panel User Page
            TbPg_UsrPgScd.Text = languageDict("UserPage")
            ' The user page sets only its three headings; the parameter rows themselves are not
            ' touched here.
            Lbl_UsrPg_Cap_No.Text = languageDict("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")
            ' Panel User Outputs
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")
            ' User output rows get their names from the key UserOutputs plus a space and a number
            ' added in code, so the numbering is never translated: if the entry were User Outputs,
            ' the fifth label would read User Outputs 5.
            Label76.Text = languageDict("OutputName")
            Label77.Text = languageDict("Control")
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") & " 1"
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") & " 2"
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") & " 3"
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") & " 4"
            lbl_UserOutputs_5.Text = languageDict("UserOutputs") & " 5"
            lbl_UserOutputs_6.Text = languageDict("UserOutputs") & " 6"
            lbl_UserOutputs_7.Text = languageDict("UserOutputs") & " 7"
            lbl_UserOutputs_8.Text = languageDict("UserOutputs") & " 8"
            lbl_UserOutputs_9.Text = languageDict("UserOutputs") & " 9"
            lbl_UserOutputs_10.Text = languageDict("UserOutputs") & " 10"
            lbl_UserOutputs_11.Text = languageDict("UserOutputs") & " 11"
            lbl_UserOutputs_12.Text = languageDict("UserOutputs") & " 12"
            lbl_UserOutputs_13.Text = languageDict("UserOutputs") & " 13"
            lbl_UserOutputs_14.Text = languageDict("UserOutputs") & " 14"
            lbl_UserOutputs_15.Text = languageDict("UserOutputs") & " 15"
            lbl_UserOutputs_16.Text = languageDict("UserOutputs") & " 16"
            ' All sixteen toggle buttons share the single key ON/OFF.
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict("ON/OFF")
            Btn_UserOutputs_4.Text = languageDict("ON/OFF")
            Btn_UserOutputs_5.Text = languageDict("ON/OFF")
            Btn_UserOutputs_6.Text = languageDict("ON/OFF")
            Btn_UserOutputs_7.Text = languageDict("ON/OFF")
            Btn_UserOutputs_8.Text = languageDict("ON/OFF")
            Btn_UserOutputs_9.Text = languageDict("ON/OFF")
            Btn_UserOutputs_10.Text = languageDict("ON/OFF")
            Btn_UserOutputs_11.Text = languageDict("ON/OFF")
            Btn_UserOutputs_12.Text = languageDict("ON/OFF")
            Btn_UserOutputs_13.Text = languageDict("ON/OFF")
            Btn_UserOutputs_14.Text = languageDict("ON/OFF")
            Btn_UserOutputs_15.Text = languageDict("ON/OFF")
            Btn_UserOutputs_16.Text = languageDict("ON/OFF")
            '-------- Panel Functionality --------
            TbPg_DevCnfgFnct.Text = languageDict("Functionality")
            ' Configuration panels begin here, in the same order as the configuration tree above,
            ' starting with the module group.
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")
            Lbl_Cnfg_TrndSmplInt.Text = languageDict("TrendSampleInt")
            '--------- Panel Screen -------
            TbPg_DevCnfgScr.Text = languageDict("Screen")
            ' The two screen group boxes share the Screen key, the same one used for the tab page
            ' and the tree node.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")

            ' Combo entries are replaced in place by index instead of being cleared and re-added,
            ' so each entry keeps its position and a stored selection index still refers to the
            ' same option. The box must already contain at least five items; a missing index
            ' throws and stops the method.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")

            ' Two language choices, index 0 and 1; only the words shown change, not the number of
            ' choices or their order.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")

            ' RTC adjust group: the group caption and its coefficient label.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")

            '--------- PANEL OPTIONS ---------
            TbPg_DevCnfgOpt.Text = languageDict("Options")
            ' Options panel: each check box reads its own key.
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_BzrEnb.Text = languageDict("BuzzerEnable")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ' Keys ending in a dot, such as EnableUnitNotTestedWrn., are looked up with the dot,
            ' so the language data must use exactly that spelling.
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")

            ' Event log enable group, one check box per event type; three of them reuse the alarm
            ' severity keys from the alarm panel.
            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict("EventLogsEnable")
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict("PGMEntrance")
            ChckBx_Cnfg_EvntPrdc.Text = languageDict("Periodic")
            ChckBx_Cnfg_EvntMdChng.Text = languageDict("ModeChange")
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict("ShutDown")
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict("LoadDump")
            ChckBx_Cnfg_EvntWrn.Text = languageDict("Warning")
            ChckBx_Cnfg_EvntMnFail.Text = languageDict("MainsFail")
            ChckBx_Cnfg_EvntEngStr.Text = languageDict("EngineStarted")
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict("GensetOnLoad")
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict("MainsRestore")
            ChckBx_Cnfg_EvntEngStp.Text = languageDict("EngineStopped")
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict("GensetOffLoad")

            '--------- PANEL TIMERS ---------
            TbPg_DevCnfgTmr.Text = languageDict("Timers")
            ' Alarm timers: unit labels come from the lookup as well, alternating between the sec
            ' and min keys, so the units translate together with the captions.
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict("AlarmTimers")
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict("InternittentAlarmRelay")
            Lbl_Cnfg_FltHldOf.Text = languageDict("FaultHoldOff")
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict("sec")
            Lbl_Cnfg_AlrmRly.Text = languageDict("AlarmRelay")
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_FlshRlyOn.Text = languageDict("FlashingRelayOn")
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict("min")
            Lbl_Cnfg_FlshRlyOff.Text = languageDict("FlashingRelayOff")
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict("min")

            ' Dual group caption.
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual")
            ' Ten spaces are appended after the translated caption and become part of the check
            ' box text, so the string shown is longer than the language entry; removing them
            ' changes how much room the text occupies.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") & "          "

            '--------- PANEL EXERCISE ---------
            TbPg_DevCnfgExc.Text = languageDict("Exercise")
            ' Exercise panel captions before its combo boxes.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")
            ' The period combo has two entries, Weekly at 0 and Monthly at 1.
            CmbBx_Cnfg_MdExrPrd.Items.Item(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items.Item(1) = languageDict("Monthly")
            ' Seven week selectors, each with four entries at indexes 0 to 3 from keys 1.Week to
            ' 4.Week. All seven are filled identically, so a change to one of these keys shows in
            ' every selector.
            CmbBx_Cnfg_MdExrWk1.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk1.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk1.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk1.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk2.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk2.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk2.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk2.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk3.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk3.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk3.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk3.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk4.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk4.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk4.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk4.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk5.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk5.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk5.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk5.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk6.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk6.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk6.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk6.Items.Item(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk7.Items.Item(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk7.Items.Item(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk7.Items.Item(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk7.Items.Item(3) = languageDict("4.Week")
            ' Seven day selectors, each with seven entries from Monday at index 0 to Sunday at
            ' index 6; this order fixes what each index means in the translated list, so the
            ' entries must not be reordered without also changing how the index is read.
            CmbBx_Cnfg_MdExrDay1.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay1.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay2.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay3.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay4.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay5.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay6.Items.Item(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items.Item(6) = languageDict("Sunday")

            '--------- PANEL Scheduler ---------
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")
            ' The weekly schedule reuses the day-name keys from the exercise combos, and every day
            ' gets an AllAuto and an AllOff button caption.
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule")
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday")
            Btn_Schdl_MonAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_MonAllOff.Text = languageDict("AllOff")
            Btn_Schdl_TueAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_TueAllOff.Text = languageDict("AllOff")
            Btn_Schdl_WedAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_WedAllOff.Text = languageDict("AllOff")
            Btn_Schdl_ThuAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_ThuAllOff.Text = languageDict("AllOff")
            Btn_Schdl_FriAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_FriAllOff.Text = languageDict("AllOff")
            Btn_Schdl_SatAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_SatAllOff.Text = languageDict("AllOff")
            Btn_Schdl_SunAllOn.Text = languageDict("AllAuto")
            Btn_Schdl_SunAllOff.Text = languageDict("AllOff")

            '--------- PANEL TIME ---------
            TbPg_DevCnfgTime.Text = languageDict("Time")
            ' Time panel: two radio buttons choose the time source, and the Set button reads its
            ' own key.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")
            ' The group caption joins two entries with a space, Local first and Time second. The
            ' word order is fixed here, so a language needing the opposite order cannot get it
            ' through the language data alone.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") & " " & languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")

            '--------- PANEL DATA LOGGING ---------
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")
            ' The data logging tab page and its group box both read the key DataLogging.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")

            '--------- PANEL TOPOLOGY  ---------
            TbPg_GensCnfgCnt.Text = languageDict("Topology")
            ' Generator connection types, eight entries at indexes 0 to 7. The mains topology
            ' combo below uses the same eight keys in the same order, so both combos index the
            ' same way.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items.Item(7) = languageDict("SinglePhase2Wire")
            '--------- PANEL OPTIONS ---------
            TbPg_GensCnfgOpt.Text = languageDict("Options")
            ' Primary, secondary and tertiary value groups use the same NominalVoltage, VPh-N,
            ' NominalFrequency and Hz keys.
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict("PrimaryValues")
            Lbl_Cnfg_GnNomVlt1.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomFrq1.Text = languageDict("NominalFrequency")
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict("Hz")
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict("SecondaryValues")
            Lbl_Cnfg_GnNomVlt2.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomFrq2.Text = languageDict("NominalFrequency")
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict("Hz")
            ' The tertiary group uses numbered controls (GroupBox1, Label229 and so on) in place
            ' of named ones.
            GroupBox1.Text = languageDict("TertiaryValues")
            Label229.Text = languageDict("NominalVoltage")
            Label224.Text = languageDict("VPh-N")
            Label223.Text = languageDict("NominalFrequency")
            Label222.Text = languageDict("Hz")

            ' Label207 also reads NominalVoltage.
            Label207.Text = languageDict("NominalVoltage")
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")

            '--------- PANEL DISPLAY  ---------
            TbPg_GensCnfgDsp.Text = languageDict("Display")
            ' Display panel headings and the nominal voltage rows, each with its VPh-N unit.
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N")
            ' The third nominal voltage row uses Label116 and Label115.
            Label116.Text = languageDict("NominalVoltage-3")
            Label115.Text = languageDict("VPh-N")

            ' Hysteresis and crank cut voltage rows close the display panel.
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")

            '--------- PANEL  TIMERS  ---------
            TbPg_GensCnfgTmr.Text = languageDict("Timers")
            ' Generator timers: each caption label is followed by its unit label. Most units read
            ' sec, but the add-subtract delay reads min while the plain add delay reads sec.
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_GnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnRevPow_Tmr.Text = languageDict("ReversePower")
            Lbl_Cnfg_GnRevPow_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrLd_Tmr.Text = languageDict("OverLoad")
            Lbl_Cnfg_GnOvrLd_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLnWait_Tmr.Text = languageDict("MainsWaitTmr")
            Lbl_Cnfg_GnLnWait_Tmr_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays")
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract")
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min")

            '--------- PANEL VOLTAGE  ---------
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")
            ' Voltage limits are captioned twice, once on the named labels and once on Label201 to
            ' Label204, with both sets reading the same four keys.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")

            Label201.Text = languageDict("LowVoltageShutdown")
            Label204.Text = languageDict("LowVoltageWarning")
            Label203.Text = languageDict("HighVoltageWarning")
            Label202.Text = languageDict("HighVoltageShutdown")


            ' The unit labels read V1, V2 and V3 keys for the phase-to-neutral and phase-to-phase
            ' columns of each voltage set.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")
            Label177.Text = languageDict("V2Ph-N")
            Label142.Text = languageDict("V2Ph-Ph")

            Label88.Text = languageDict("V3Ph-N")
            Label86.Text = languageDict("V3Ph-Ph")

            ' Voltage fail group: a timer caption and its sec unit.
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")
            ' The unbalance action combo has four entries, None, ShutDown, LoadDump and Warning at
            ' indexes 0 to 3; the current unbalance combo and the three service alarm combos below
            ' use the same keys in the same order.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")

            '--------- PANEL FREQUENCY ---------
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")
            ' Frequency limit captions; the units read the keys Hz-1, Hz-2 and Hz-3.
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")

            ' The second and third frequency units sit on numbered labels.
            Label232.Text = languageDict("Hz-2")
            Label238.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")

            '--------- PANEL CURRENT ---------
            TbPg_GensCnfgCur.Text = languageDict("Current")
            ' Generator current panel: CT captions and three overcurrent levels, the third on
            ' Label89.
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")
            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")
            Label89.Text = languageDict("OverCurrent3")


            ' IDMT multiplier and overcurrent alarm level captions.
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")
            ' The overcurrent action combo has only two entries, ShutDown at 0 and LoadDump at 1,
            ' unlike the four-entry unbalance combos.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")

            ' Earth current group.
            GrpBx_Cnfg_Gens_CurEarth.Text = languageDict("EarthCurrent")
            Lbl_Cnfg_GnEarthCurRatio.Text = languageDict("EarthCurrXMFRPrim")
            Lbl_Cnfg_GnEarthCurChn.Text = languageDict("EarthCurrChannel")
            CmbBx_Cnfg_GnEarthCurChn.Items(0) = languageDict("Disable")
            ' Index 0 is the translated Disable; indexes 1 to 3 join a fixed numeral, a dot and a
            ' space to the translated Channel word, so the numbering is never translated: if the
            ' entry were Channel, the third item would read 3. Channel.
            CmbBx_Cnfg_GnEarthCurChn.Items(1) = "1. " & languageDict("Channel")
            CmbBx_Cnfg_GnEarthCurChn.Items(2) = "2. " & languageDict("Channel")
            CmbBx_Cnfg_GnEarthCurChn.Items(3) = "3. " & languageDict("Channel")

            ' Earth current alarm level combo: LoaddumpAlarm at 0 and Warning at 1.
            Lbl_Cnfg_GnEarthCurAlmLmt.Text = languageDict("EarthCurrAlmLimit")
            Lbl_Cnfg_GnEarthCurAlmLvl.Text = languageDict("EarthCurrAlmLevel")
            CmbBx_Cnfg_GnEarthCurAlmLvl.Items(0) = languageDict("LoaddumpAlarm")
            CmbBx_Cnfg_GnEarthCurAlmLvl.Items(1) = languageDict("Warning")

            ' Earth current fault delay caption with its sec unit.
            Lbl_Cnfg_GnEarthCurFltDly.Text = languageDict("EarthCurrFaultDel")
            Lbl_Cnfg_GnEarthCurFltDly_Unt.Text = languageDict("sec")
            '--------- PANEL LOAD ---------
            TbPg_GensCnfgLoad.Text = languageDict("Load")

            ' Load panel: reverse power and overload groups, each with a timer in seconds.
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict("ReversePower")
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict("Warning")
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict("LoadDump")
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict("OverLoad")
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict("Limit")
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict("OverLoadWarnLimit")
            '--------- PANEL LOAD MNGT ---------
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")
            ' The LoadManagement key titles this group box and also the next tab page.
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")
            '--------- PANEL Multi LOAD MNGT ---------
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")
            ' Multi load management group.
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict("MultiLoadManagement")
            ' Label names and keys cross over here: Lbl_Cnfg_GnLdAd1 shows MultiLoadSubstract and
            ' Lbl_Cnfg_GnLdSb1 shows MultiLoadAdd, and the start and wait labels below mix the
            ' same way. To find a caption on screen, follow the key, not the label name.
            Lbl_Cnfg_GnLdAd1.Text = languageDict("MultiLoadSubstract")
            Lbl_Cnfg_GnLdSb1.Text = languageDict("MultiLoadAdd")
            Lbl_Cnfg_GnLdSb4.Text = languageDict("MultiLoadSubstractionStart")
            Lbl_Cnfg_GnLdSb4_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdAd5.Text = languageDict("MultiLoadSubstractionWait")
            Lbl_Cnfg_GnLdAd5_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdSb5.Text = languageDict("MultiLoadAddStart")
            Lbl_Cnfg_GnLdSb5_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnMulLdDly.Text = languageDict("MultiLoadAddWait")
            Lbl_Cnfg_GnMulLdDly_Unt.Text = languageDict("sec")
            '--------- PANEL CIRCUIT BRAKER --------
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")
            ' Generator contactor block: the contactor timer, an options group with the auxiliary
            ' alarm level combo, and a circuit breaker group with pulse and undervoltage timers.
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")
            GroupBox3.Text = languageDict("Options")
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")
            ' Auxiliary alarm level combo: LoadDump at 0, Warning at 1.
            CmbBx_GensetCBAuxAlarmLevel.Items.Item(0) = languageDict("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items.Item(1) = languageDict("Warning")
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")
            GroupBox4.Text = languageDict("CircuitBraker")
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")

            '-------------------------------------------------
            '--------- PANEL MAINS TOPOLOGY  ---------
            TbPg_MainsCnfgCnt.Text = languageDict("Topology")
            ' Mains connection types use the same eight keys and order as the generator topology
            ' combo, so an index means the same connection type in both.
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict("SinglePhase2Wire")
            '--------- PANEL MAINS TIMERS   ---------
            TbPg_MainsCnfgTmr.Text = languageDict("Timers")
            ' Mains timers: voltage and frequency fail captions, each with a sec unit.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")

            '--------- PANEL MAINS VOLTAGE  ---------
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")
            ' Mains voltage limits, including the instant drop-out caption.
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")

            ' The second set of mains voltage captions sits on Label191, Label189 and Label190,
            ' reading the same or matching keys.
            Label191.Text = languageDict("LowVoltage")
            Label189.Text = languageDict("HighVoltage")
            Label190.Text = languageDict("DropOut")

            ' Unit labels for the three mains voltage sets, in phase-to-neutral and phase-to-phase
            ' pairs.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph")
            Label211.Text = languageDict("V2Ph-N")
            Label209.Text = languageDict("V2Ph-Ph")
            Label219.Text = languageDict("V3Ph-N")
            Label218.Text = languageDict("V3Ph-Ph")
            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec")
            ' The mains frequency page follows directly inside the voltage block, with no
            ' separator comment of its own.
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")

            ' Mains frequency units on numbered labels, Hz-1 to Hz-3.
            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")
            '--------- PANEL MAINS CURRENT  ---------
            TbPg_MainsCnfgCurr.Text = languageDict("Current")
            ' The mains current panel sets only the CT primary caption.
            GrpBx_Cnfg_Mains_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_MainsCTPrm.Text = languageDict("Primary")

            '--------- PANEL MAINS CONTACTOR BIK  ---------
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")
            ' The mains contactor block mirrors the generator block key for key but uses numbered
            ' labels; only the auxiliary level key differs, MCBAuxiliaryAlarmLevel instead of
            ' GCBAuxiliaryAlarmLevel.
            GroupBox2.Text = languageDict("ContactorBlock")
            Label247.Text = languageDict("ContactorTimer")
            Label246.Text = languageDict("sec")
            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options")
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel")
            CmbBx_MainsCBAuxAlarmLevel.Items.Item(0) = languageDict("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items.Item(1) = languageDict("Warning")
            Label241.Text = languageDict("ContactorFailTmr")
            Label233.Text = languageDict("sec")
            GroupBox5.Text = languageDict("CircuitBraker")
            Label245.Text = languageDict("CBClsPls")
            Label240.Text = languageDict("sec")
            Label244.Text = languageDict("CBOpnPls")
            Label237.Text = languageDict("sec")
            Label243.Text = languageDict("UnderVoltTmr")
            Label236.Text = languageDict("sec")

            '--------- PANEL OPTIONS ---------
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            ' Engine options: three nominal speeds, the third on Label121 with Label110 as its
            ' unit, then heating and start settings.
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed")
            Lbl_Cnfg_Rpm1.Text = languageDict("NomRPM1")
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_Rpm2.Text = languageDict("NomRPM2")
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict("Rpm")
            Label121.Text = languageDict("NomRPM3")
            Label110.Text = languageDict("Rpm")
            GrpBx_Cnfg_Eng_Heat.Text = languageDict("Heating")
            Lbl_Cnfg_HtTemp.Text = languageDict("Temperature")
            GrpBx_Cnfg_Eng_Strts.Text = languageDict("Starts")
            Lbl_Cnfg_StrtNum.Text = languageDict("Number")
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict("HeatingMethod")
            ' The two heating method radio buttons read Timer and TimerAndTemperature.
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")

            '--------- PANEL TIMERS ---------
            TbPg_EngineCnfgTmr.Text = languageDict("Timers")
            ' Engine timers: seventeen caption labels come first, then seventeen unit labels in
            ' the same order.
            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_BatVltFail_Tmr.Text = languageDict("BatteryVoltageFail")
            Lbl_Cnfg_RpmFail_Tmr.Text = languageDict("RPMFail")
            Lbl_Cnfg_FlWait_Tmr.Text = languageDict("EngineStartDelay")
            Lbl_Cnfg_Prht_Tmr.Text = languageDict("Preheat")
            Lbl_Cnfg_Crnk_Tmr.Text = languageDict("Cranking")
            Lbl_Cnfg_WtSqCrnk_Tmr.Text = languageDict("WaitBtwnStr")
            Lbl_Cnfg_EngHt_Tmr.Text = languageDict("EngineHeating")
            Lbl_Cnfg_PriorToTransfer_Tmr.Text = languageDict("PreTransferDelay")
            Lbl_Cnfg_ColDwn_Tmr.Text = languageDict("Cooldown")
            Lbl_Cnfg_StpSlnd_Tmr.Text = languageDict("StopSolenoid")
            Lbl_Cnfg_Chk_Tmr.Text = languageDict("Choke")
            Lbl_Cnfg_IdlSpd_Tmr.Text = languageDict("RunIdleSpeed")
            Lbl_Cnfg_IdlSpdStop_Tmr.Text = languageDict("StopIdleSpeed")
            Lbl_Cnfg_IdlHldOf_Tmr.Text = languageDict("IdleHold-Off")
            Lbl_Cnfg__GsSlnd_Tmr.Text = languageDict("GasSolenoid")
            Lbl_Cnfg_ColFnOvrRn_Tmr.Text = languageDict("CoolantFanOverRun")
            Lbl_Cnfg_StrtReqTmOut_Tmr.Text = languageDict("StrtReqTimeout")
            ' This unit label was also given min earlier, in the screen section; being the later
            ' write, this sec value is the one left on screen, so only this line decides what it
            ' shows.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")
            ' The engine start delay unit reads min; every other unit in this list reads sec.
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict("min")
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_PriotToTransfer_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_ColDwn_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_StpSlnd_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_Chk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_IdlSpd_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_IdlSpdStop_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_IdlHldOf_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg__GsSlnd_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_ColFnOvrRn_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_StrtReqTmOut_Tmr_Unt.Text = languageDict("sec")

            '--------- PANEL SPEED  ---------
            TbPg_EngineCnfgSpd.Text = languageDict("Speed")
            ' Speed limits: four captions on named labels.
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm")
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")


            ' The long forms of the same four limits sit on numbered labels.
            Label188.Text = languageDict("ShutdownLowLimits")
            Label187.Text = languageDict("WarningLowLimits")
            Label180.Text = languageDict("WarningHighLimits")
            Label122.Text = languageDict("ShutdownHighLimits")


            ' Speed units for the three sets, Rpm-1 to Rpm-3.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")


            ' Speed fail timer and overspeed overshoot captions.
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail")
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")
            ' RPM measurement group: measuring from frequency and the alternator pole pair count.
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")

            '--------- PANEL MPU ---------
            TbPg_EngineCnfgMpu.Text = languageDict("MPU")
            ' Magnetic pickup panel: loss-of-signal check, its alarm level and delay, and the
            ' crank teeth count.
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")

            '--------- PANEL BATTARY ---------
            TbPg_EngineCnfgBat.Text = languageDict("Battery")
            ' Battery limits: four captions, each followed by a Vdc unit label.
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict("VoltageLimits")
            Lbl_Cnfg_ShtDwnLVLim_Bat.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_WrnLVLim_Bat.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_WrnHVLim_Bat.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_ShtDwnHVLim_Bat.Text = languageDict("HighVoltageShutdown")
            Lbl_Cnfg_ShtDwnLVLim_Bat_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_WrnLVLim_Bat_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_WrnHVLim_Bat_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_ShtDwnHVLim_Bat_Unt.Text = languageDict("Vdc")
            GrpBx_Cnfg_Eng_BatVltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_VFlTmr_Bat.Text = languageDict("Timer")
            Lbl_Cnfg_VFlTmr_Bat_Unt.Text = languageDict("sec")
            ' The battery charge run group reuses the Battery key, the same as the tab page, with
            ' Vdc and min units.
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")
            '--------- PANEL CHARGE ---------
            TbPg_EngineCnfgChrg.Text = languageDict("Charge")
            ' Charge voltage panel: input connection check box and low-voltage limits in Vdc.
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")
            '--------- PANEL CRANK ---------
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")
            ' Crank cut conditions: voltage, frequency, speed and charge voltage, each with its
            ' own unit key.
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut")
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed")
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc")
            ' The crank group reuses the Crank key from the tab page.
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank")
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec")
            ' Crank cut with oil pressure, followed by the oil pump stop pressure.
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")
            '--------- PANEL FUEL ---------
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")
            ' Fuel panel: pump limits, filling timer in sec and tank capacity in Lts.
            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict("Pump")
            Lbl_Cnfg_LLim_Pmp.Text = languageDict("LowLimit")
            Lbl_Cnfg_HLim_Pmp.Text = languageDict("HighLimit")
            Lbl_Cnfg_FillOutTmr.Text = languageDict("FuelFillingTmr")
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict("Tank")
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict("Capacity")
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict("Lts")
            GrpBx_Cnfg_Eng_FlCns.Text = languageDict("Consumption")
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict("Hourly")
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters")
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict("FuelLevCntUnit")
            Label87.Text = languageDict("FuelPulseVol")
            ' Fuel unit combo: Liter at 0, Gallon at 1.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")
            Lbl_FuelCntType.Text = languageDict("FuelCntType")
            ' Count type combo: Filling at 0, Consumption at 1; the Consumption key also titles
            ' the consumption group above.
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")

            '--------- PANEL COOLANT ---------
            TbPg_EngineCnfgCool.Text = languageDict("Coolant")
            ' Coolant panel: cooler and heater each get Turn-On and Turn-Off captions, then the
            ' fan overrun timer.
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")
            '--------- PANEL FAN ---------
            TbPg_EngineCnfgFan.Text = languageDict("Fans")
            ' Fans panel: canopy and ambient fans, each with Turn-On and Turn-Off captions.
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")

            '--------- PANEL SERVICE ---------
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")
            ' Three service groups repeat the same block and differ only in their suffix 1, 2 or
            ' 3; each alarm level combo is filled with the None, ShutDown, LoadDump, Warning order
            ' at indexes 0 to 3.
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1")
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict("None")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict("Warning")
            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict("RstSrv1")
            GrpBx_Cnfg_Eng_Srvc2.Text = languageDict("Service2")
            Lbl_Cnfg_HrTSrvc2.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc2.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc2_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc2_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc2_Unt.Text = languageDict("month")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(0) = languageDict("None")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_Srvc2_AlrmL.Items(3) = languageDict("Warning")
            ChckBx_Cnfg_Srvc2_Rst.Text = languageDict("RstSrv2")
            GrpBx_Cnfg_Eng_Srvc3.Text = languageDict("Service3")
            Lbl_Cnfg_HrTSrvc3.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc3.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc3_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc3_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc3_Unt.Text = languageDict("month")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(0) = languageDict("None")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_Srvc3_AlrmL.Items(3) = languageDict("Warning")
            ChckBx_Cnfg_Srvc3_Rst.Text = languageDict("RstSrv3")
            ' Service options group with its single check box.
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options")
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")
            '--------- PANEL CAN ---------
            TbPg_EngineCnfgCan.Text = languageDict("CAN")
            ' CAN panel: J1939 enable, engine brand, ECU type, SPN and FMI mask captions.
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939")
            ChckBx_CanEnb_J1939.Text = languageDict("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType")
            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck")
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle")

            ' The second J1939 group reuses the J1939 key for its caption.
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939")
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly")
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")
            ' The air inlet and coolant alarm type combos each have two entries, ShutDown at 0 and
            ' LoadDump at 1.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")
            '--------- PANEL Sender 1 ---------
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            ' Eight sender blocks follow, identical except for the suffix Snd1 to Snd8, each
            ' setting eighteen captions; a change to one sender's layout needs the same change in
            ' all eight blocks.
            GrpBx_Typ_Snd1.Text = languageDict("Type")
            Lbl_SndTyp_Snd1.Text = languageDict("Sender")
            Lbl_InpTyp_Snd1.Text = languageDict("Input")
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd1.Text = languageDict("Edit")
            GrpBx_Alrm_Snd1.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd1.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd1.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd1.Text = languageDict("OpenSender")
            GrpBx_Str_Snd1.Text = languageDict("String")
            Lbl_StrName_Snd1.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd1.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd1.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd1.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd1.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd1.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 2 ---------
            TbPg_Snd2Cnfg.Text = languageDict("Sender02")
            GrpBx_Typ_Snd2.Text = languageDict("Type")
            Lbl_SndTyp_Snd2.Text = languageDict("Sender")
            Lbl_InpTyp_Snd2.Text = languageDict("Input")
            Lbl_GrpEdit_Snd2.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd2.Text = languageDict("Edit")
            GrpBx_Alrm_Snd2.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd2.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd2.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd2.Text = languageDict("OpenSender")
            GrpBx_Str_Snd2.Text = languageDict("String")
            Lbl_StrName_Snd2.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd2.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd2.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd2.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd2.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd2.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 3 ---------
            TbPg_Snd3Cnfg.Text = languageDict("Sender03")
            GrpBx_Typ_Snd3.Text = languageDict("Type")
            Lbl_SndTyp_Snd3.Text = languageDict("Sender")
            Lbl_InpTyp_Snd3.Text = languageDict("Input")
            Lbl_GrpEdit_Snd3.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd3.Text = languageDict("Edit")
            GrpBx_Alrm_Snd3.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd3.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd3.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd3.Text = languageDict("OpenSender")
            GrpBx_Str_Snd3.Text = languageDict("String")
            Lbl_StrName_Snd3.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd3.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd3.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd3.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd3.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd3.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 4  ---------
            TbPg_Snd4Cnfg.Text = languageDict("Sender04")
            GrpBx_Typ_Snd4.Text = languageDict("Type")
            Lbl_SndTyp_Snd4.Text = languageDict("Sender")
            Lbl_InpTyp_Snd4.Text = languageDict("Input")
            Lbl_GrpEdit_Snd4.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd4.Text = languageDict("Edit")
            GrpBx_Alrm_Snd4.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd4.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd4.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd4.Text = languageDict("OpenSender")
            GrpBx_Str_Snd4.Text = languageDict("String")
            Lbl_StrName_Snd4.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd4.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd4.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd4.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd4.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd4.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd4.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd4.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 5 ---------
            TbPg_Snd5Cnfg.Text = languageDict("Sender05")
            GrpBx_Typ_Snd5.Text = languageDict("Type")
            Lbl_SndTyp_Snd5.Text = languageDict("Sender")
            Lbl_InpTyp_Snd5.Text = languageDict("Input")
            Lbl_GrpEdit_Snd5.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd5.Text = languageDict("Edit")
            GrpBx_Alrm_Snd5.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd5.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd5.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd5.Text = languageDict("OpenSender")
            GrpBx_Str_Snd5.Text = languageDict("String")
            Lbl_StrName_Snd5.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd5.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd5.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd5.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd5.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd5.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd5.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd5.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 6 ---------
            TbPg_Snd6Cnfg.Text = languageDict("Sender06")
            GrpBx_Typ_Snd6.Text = languageDict("Type")
            Lbl_SndTyp_Snd6.Text = languageDict("Sender")
            Lbl_InpTyp_Snd6.Text = languageDict("Input")
            Lbl_GrpEdit_Snd6.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd6.Text = languageDict("Edit")
            GrpBx_Alrm_Snd6.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd6.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd6.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd6.Text = languageDict("OpenSender")
            GrpBx_Str_Snd6.Text = languageDict("String")
            Lbl_StrName_Snd6.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd6.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd6.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd6.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd6.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd6.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd6.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd6.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 7  ---------
            TbPg_Snd7Cnfg.Text = languageDict("Sender07")
            GrpBx_Typ_Snd7.Text = languageDict("Type")
            Lbl_SndTyp_Snd7.Text = languageDict("Sender")
            Lbl_InpTyp_Snd7.Text = languageDict("Input")
            Lbl_GrpEdit_Snd7.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd7.Text = languageDict("Edit")
            GrpBx_Alrm_Snd7.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd7.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd7.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd7.Text = languageDict("OpenSender")
            GrpBx_Str_Snd7.Text = languageDict("String")
            Lbl_StrName_Snd7.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd7.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd7.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd7.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd7.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd7.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd7.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd7.Text = languageDict("HighAlarmEnable")
            '--------- PANEL Sender 8 ---------
            TbPg_Snd8Cnfg.Text = languageDict("Sender08")
            GrpBx_Typ_Snd8.Text = languageDict("Type")
            Lbl_SndTyp_Snd8.Text = languageDict("Sender")
            Lbl_InpTyp_Snd8.Text = languageDict("Input")
            Lbl_GrpEdit_Snd8.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd8.Text = languageDict("Edit")
            GrpBx_Alrm_Snd8.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd8.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd8.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd8.Text = languageDict("OpenSender")
            GrpBx_Str_Snd8.Text = languageDict("String")
            Lbl_StrName_Snd8.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd8.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd8.Text = languageDict("HighAlarm")
            GrpBx_AlrmLvl_Snd8.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd8.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd8.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd8.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd8.Text = languageDict("HighAlarmEnable")

            '--------- PANEL StandartInputs(01-08) ---------
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' Digital input configuration pages: the two standard pages set nine headings,
            ' including Switch, while the four extension pages set eight, with no Switch heading.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' StandartInputs(09-12)
            TbPg_DigINStd2Cnfg.Text = languageDict("Std.Inputs(09-12)")
            Lbl_DigINStd2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd2Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd2Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' ExtensionInputs(13-20)
            TbPg_DigINExt1Cnfg.Text = languageDict("Ext.Inputs(13-20)")
            ' Extension input pages: the same headings as the standard pages minus Switch.
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' ExtensionInputs(21-28)
            TbPg_DigINExt2Cnfg.Text = languageDict("Ext.Inputs(21-28)")
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' ExtensionInputs(29-36)
            TbPg_DigINExt3Cnfg.Text = languageDict("Ext.Inputs(29-36)")
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' ExtensionInputs(37-44)
            TbPg_DigINExt4Cnfg.Text = languageDict("Ext.Inputs(37-44)")
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '--------- PANEL StandartOutputs(01-08) ---------
            TbPg_DigOUTStdCnfg.Text = languageDict("Std.Outputs(01-08)")
            ' Output configuration pages: the standard page has one Output/OutputFunction heading
            ' pair.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")
            '--------- PANEL ExtensionOutputs(09-24) ---------
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(09-24)")
            ' Extension output pages each set two heading pairs, No1/Fnc1 and No2/Fnc2.
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            ' ExtensionOutputs(25-40)
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(25-40)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            '--------- Leds(01-04) ---------
            TbPg_DigOUTLedCnfg.Text = languageDict("Leds(01-04)")
            ' The LED page has a single heading pair, like the standard output page.
            Lbl_DigOUTLedCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTLedCnfg_Cap_Fnc.Text = languageDict("OutputFunction")

            '--------- PANEL Basic COM OPTIONS  ---------
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")
            ' Basic communication panel: Modbus address and TCP/IP port, then refresh and ping
            ' timers in sec.
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")

            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")
            Lbl_Cnfg_WebRfrsh.Text = languageDict("WebRefreshRate")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")
            Lbl_Cnfg_PingPeriod.Text = languageDict("PingPeriod")
            Lbl_Cnfg_WebRfrsh_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")
            Lbl_Cnfg_PingPeriod_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")
            ' The modem selection combo has six entries, indexes 0 to 5.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")

            ' Latitude and longitude captions sit on numbered labels.
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")
            '--------- PANEL IP settings  ---------
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")
            ' IP settings: web control, user IP addresses 1 to 3 and the server addresses with
            ' their ports.
            GrpBx_Cnfg_Comm_Web.Text = languageDict("Web")
            ChckBx_Cnfg_WebCntrl.Text = languageDict("ControlEnable")
            ChckBx_Cnfg_WebPrgrm.Text = languageDict("ProgrammingEnable")
            Lbl_Cnfg_WebSrvrPort.Text = languageDict("ServerTCP/IPPort")
            GrpBx_Cnfg_Comm_UsrIPAdr.Text = languageDict("UserIPMask")
            Lbl_Cnfg_UsrIpAdr1.Text = languageDict("IP#1")
            Lbl_Cnfg_UsrIpAdr2.Text = languageDict("IP#2")
            Lbl_Cnfg_UsrIpAdr3.Text = languageDict("IP#3")
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")
            GrpBx_Cnfg_Comm_AnnIPAdr.Text = languageDict("AnnIPAddr")
            '--------- PANEL E-MAIL  ---------
            TbPg_ComCnfgEmail.Text = languageDict("Email")
            ' E-mail panel: SMTP server fields, three notification check boxes and three address
            ' captions.
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict("Smtp")
            Lbl_Cnfg_EMailPort.Text = languageDict("Port")
            Lbl_Cnfg_EMailServer.Text = languageDict("MailServerName")
            Lbl_Cnfg_EMailAccnt.Text = languageDict("MailAccountName")
            Lbl_Cnfg_EMailPswrd.Text = languageDict("MailAccountPassword")
            GrpBx_Cnfg_Comm_EMail.Text = languageDict("Email")
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict("EmailOnIPChange")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict("EmailOnMainsChange")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict("EmailOnEngineRun/Stop")
            Lbl_Cnfg_EMailAdrs1.Text = languageDict("Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict("Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict("Address3")
            '--------- PANEL DYNAMIC DNS  ---------
            TbPg_ComCnfgDns.Text = languageDict("DNS")
            ' DNS panel; the user name and password labels use the Lblx prefix.
            GrpBx_Cnfg_Comm_DNS.Text = languageDict("DynamicDNS")
            Lbl_Cnfg_DnsDmnNm.Text = languageDict("DomainName")
            Lbl_Cnfg_DnsIpCnfrm.Text = languageDict("IPConfirm.Addr.")
            Lbl_Cnfg_DnsMmbrs.Text = languageDict("MembershipAddr.")
            Lbl_Cnfg_PingAddr.Text = languageDict("PingAddress")
            Lblx_Cnfg_DnsUsrNm.Text = languageDict("UserName")
            Lblx_Cnfg_DnsUsrPsw.Text = languageDict("UserPassword")
            '--------- PANEL GSM/GPRS  ---------
            TbPg_ComCnfgGsm.Text = languageDict("GSM")
            ' GSM panel: enable check boxes, SIM and service number, APN fields and four phone
            ' number captions.
            GrpBx_Cnfg_Comm_Misc.Text = languageDict("Enable")
            ChckBx_Cnfg_GprsEnb.Text = languageDict("GPRSConnectionEnable")
            ChckBx_Cnfg_SmsEnb.Text = languageDict("SMSEnable")
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict("SMSonMainsChange")
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict("GPRStoRS485GatewayEnable")
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict("SMSCommandsEnable")
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict("SMSonIPChange")
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict("SMSonEngineRun/Stop")
            ChckBx_Cnfg_GSMLocActive.Text = languageDict("GSMLocationActive")
            GrpBx_Cnfg_Comm_MiscGsm.Text = languageDict("Miscellaneous")
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo")
            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN")
            Lbl_Cnfg_ApnNm.Text = languageDict("Name")
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword")
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber")
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")
            '--------- PANEL Ethernet  ---------
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")
            ' Ethernet panel: enable, gateway enable, IP address fields, then SNTP settings.
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict("Ethernet")
            ChckBx_Cnfg_EthrntEnb.Text = languageDict("Enable")
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict("EthernettoRS485GatewayEnable")
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict("IPAddress")
            Lbl_Cnfg_NtwIpAdr.Text = languageDict("NetworkIP")
            Lbl_Cnfg_GwyIpAdr.Text = languageDict("GatewayIP")
            Lbl_Cnfg_IpSubMsk.Text = languageDict("SubnetMask")
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict("SNTPPrmtrs")
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict("SNTPRefreshRate")
            Lbl_Cnfg_SNTPAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_SNTPAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_SNTPPort1.Text = languageDict("Port")
            Lbl_Cnfg_SNTPPort2.Text = languageDict("Port")
            '--------- PANEL RS-485 - RS-232   ---------
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")
            ' RS-485 panel: enable, baud rate and Modbus master captions.
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")

            '--------- PANEL NoBrakeTransfer  ---------
            TbPg_NoBrakeTransfer.Text = languageDict("NoBrakeTransfer")
            ' No-break transfer: captions sit on numbered labels, with the unit keys kW, sec, Hz
            ' and Degree read from the lookup like everything else.
            GrBxCnt_NoBrakeTransfer_Frame.Text = languageDict("NoBrakeTransfer")
            chkBx_NoBrakeTransferEnable.Text = languageDict("NoBrakeTransferEnable")
            Label2.Text = languageDict("SysRsrvPwr")
            Label5.Text = languageDict("SynchFailTimeout")
            Label7.Text = languageDict("ContactorTimer")
            Label9.Text = languageDict("MaxFrequencyDifference")
            Lbl_VoltDiffChck.Text = languageDict("VoltDiffChck")
            Label11.Text = languageDict("MaxVoltageDifference")
            Label13.Text = languageDict("MaxPhAngDiff")
            Label15.Text = languageDict("PhAngOffSet")
            Label3.Text = languageDict("kW")
            Label4.Text = languageDict("sec")
            Label6.Text = languageDict("sec")
            Label8.Text = languageDict("Hz")
            Label12.Text = languageDict("Degree")
            Label14.Text = languageDict("Degree")
            '--------- PANEL Synchronization Options  ---------
            TbPg_SynchronizationOptions.Text = languageDict("SynchronizationOptions")
            ' Synchronization options: the communication group, then the options group with kW,
            ' kVAr, hour and sec units.
            GrBxCnt_SynchCommunication.Text = languageDict("Communication")
            Label39.Text = languageDict("DeviceDatalinkAddress")
            Label75.Text = languageDict("GensetNumberinSystem")
            Label41.Text = languageDict("DatalinkBaudRate")
            Label42.Text = languageDict("KBPS")

            GrBxCnt_SynchOptions.Text = languageDict("Options")
            Label40.Text = languageDict("UnitPriority")
            Label93.Text = languageDict("NumberofMainsSynchronizationUnitsinSystem")
            Label49.Text = languageDict("DwellTimeOut")
            Label50.Text = languageDict("sec")
            Label48.Text = languageDict("InsufficientStartupPowerAction")
            Label92.Text = languageDict("MinimumGensetFailAction")
            Label96.Text = languageDict("ExcLossAct")
            Label186.Text = languageDict("LoadMngTyp")
            Label45.Text = languageDict("SysStrOpt")
            Label32.Text = languageDict("GensetActivePowerRate")
            Label34.Text = languageDict("GensetReactivePowerRate")
            Label44.Text = languageDict("MasterChangeDelay")
            Label47.Text = languageDict("SysStrPow")
            Label95.Text = languageDict("DeadBusbarLimit")
            Label83.Text = languageDict("BusbarFailTmr")
            Lbl_Synch_BusbrRdy_Tmr.Text = languageDict("BusbarRdyTmr")
            Label31.Text = languageDict("kW")
            Label33.Text = languageDict("kVAr")
            Label43.Text = languageDict("hour")
            Label46.Text = languageDict("kW")
            Label82.Text = languageDict("sec")
            Lbl_Synch_BusbrRdy_Tmr_Unt.Text = languageDict("sec")
            '--------- PANEL Gains Options  ---------
            TbPg_GainOptions.Text = languageDict("SynchronizationGainOptions")
            ' Five gain groups follow, each with GlobalGain, PGain, IGain and DGain captions on
            ' its own numbered labels.
            GrBxCnt_SynchPhaseGains.Text = languageDict("PhaseGains")
            Label52.Text = languageDict("GlobalGain")
            Label54.Text = languageDict("PGain")
            Label56.Text = languageDict("IGain")
            Label58.Text = languageDict("DGain")

            GrBxCnt_SynchFrequencyGains.Text = languageDict("FrequencyGains")
            Label22.Text = languageDict("GlobalGain")
            Label20.Text = languageDict("PGain")
            Label18.Text = languageDict("IGain")
            Label16.Text = languageDict("DGain")

            GrBxCnt_SynchVoltageGains.Text = languageDict("VoltageGains")
            Label30.Text = languageDict("GlobalGain")
            Label28.Text = languageDict("PGain")
            Label26.Text = languageDict("IGain")
            Label24.Text = languageDict("DGain")

            GrBxCnt_SynchNominalFrequency.Text = languageDict("NominalFrequencyGains")
            Label74.Text = languageDict("GlobalGain")
            Label72.Text = languageDict("PGain")
            Label70.Text = languageDict("IGain")
            Label68.Text = languageDict("DGain")

            GrBxCnt_SynchNominalVoltage.Text = languageDict("NominalVoltageGains")
            Label66.Text = languageDict("GlobalGain")
            Label64.Text = languageDict("PGain")
            Label62.Text = languageDict("IGain")
            Label60.Text = languageDict("DGain")
            '--------- PANEL Synch-AnalogOutputs   ---------
            TbPg_AnalogOutputs.Text = languageDict("AnalogOutputs")
            ' Governor Group
            GrBxCnt_SynchGovernorOutputs.Text = languageDict("Governor")
            ' Governor group: output limits, gain, rest point and droop, plus three check boxes.
            Label111.Text = languageDict("GovernorOutLowLimit")
            Label108.Text = languageDict("GovOutGain")
            Label106.Text = languageDict("GovernorOutRestPoint")
            Label98.Text = languageDict("GovernorOutDroop")
            chkBx_GovernorDroopEnable.Text = languageDict("GovernorDroopEnable")
            chkBx_GovernorControlEnable.Text = languageDict("GovernorControlEnable")
            chkBx_GovernorReversePolarity.Text = languageDict("GovernorReversePolarity")
            ' AVR Group
            GrBxCnt_SynchAVROutputs.Text = languageDict("AVR")
            ' The AVR group mirrors the governor group.
            Label104.Text = languageDict("AVROutLowLimit")
            Label102.Text = languageDict("AVROutHighLimit")
            Label100.Text = languageDict("AVROutRestPoint")
            Label114.Text = languageDict("AVROutDroop")
            chkBx_AVRDroopEnable.Text = languageDict("AVRDroopEnable")
            chkBx_AVRControlEnable.Text = languageDict("AVRControlEnable")
            chkBx_AVRReversePolarity.Text = languageDict("AVRReversePolarity")
            '--------- PANEL SoftTransfer   ---------
            TbPg_SoftTransfer.Text = languageDict("SoftTransfer")
            ' Soft transfer: enable, timer, kW and kVAr ramps and the ramp limits.
            GrBxCnt_SynchSoftTransfer.Text = languageDict("SoftTransfer")
            chkBx_SoftTransferEnable.Text = languageDict("SoftTransferEnable")
            Label129.Text = languageDict("SoftTransferTimer")
            Label126.Text = languageDict("kWRamp")
            Label124.Text = languageDict("kVArRamp")
            Label120.Text = languageDict("RampOnHighLimit")
            Label118.Text = languageDict("RampOffLowLimit")
            Label127.Text = languageDict("sec")
            '--------- PANEL LoadSharing ---------
            TbPg_LoadSharing.Text = languageDict("LoadSharing")
            ' Load sharing: kW and kVAr share gains, then inhibit and run/stop delays in sec.
            GrBxCnt_SynchLoadSharing.Text = languageDict("LoadSharing")
            Label143.Text = languageDict("kWShareGlobalGain")
            Label140.Text = languageDict("kWSharePGain")
            Label138.Text = languageDict("kWShareIGain")
            Label136.Text = languageDict("kWShareDGain")
            Label145.Text = languageDict("kVArShareGlobalGain")
            Label134.Text = languageDict("kVArSharePGain")
            Label132.Text = languageDict("KVArShareIGain")
            Label130.Text = languageDict("KVArShareDGain")
            Label147.Text = languageDict("LoadManagementInhibitDelay")
            Label146.Text = languageDict("sec")
            Label153.Text = languageDict("MoreGenDlyStr")
            Label151.Text = languageDict("MoreGenQuickStr")
            Label149.Text = languageDict("LessGenDlyStop")
            Label163.Text = languageDict("GensetRun/StopDelay")
            Label161.Text = languageDict("sec")
            '--------- PANEL PeakLopping   ---------
            TbPg_PeakLopping.Text = languageDict("PeakLopping")
            ' Peak lopping: enable, power thresholds and start/stop delay.
            GrBxCnt_SynchPeakLopping.Text = languageDict("PeakLopping")
            chkBx_PeakLoppingEnable.Text = languageDict("PeakLoppingEnable")
            Label162.Text = languageDict("PeakLoppingMaxMainsPower")
            Label159.Text = languageDict("PeakLoppingStartPower")
            Label157.Text = languageDict("PeakLoppingStopPower")
            Label155.Text = languageDict("PeakLoppStrStpDly")
            Label154.Text = languageDict("sec")
            '--------- PANEL PowerExport  ---------
            TbPg_PowerExport.Text = languageDict("PowerExport")
            ' Power export: transformer rates, exported power settings and eight command gain
            ' captions.
            GrBxCnt_SynchPowerExport.Text = languageDict("PowerExport")
            chkBx_PowerExportEnable.Text = languageDict("PowerExportEnable")
            Label38.Text = languageDict("MainsXMFRActivePow.Rate")
            Label37.Text = languageDict("kW")
            Label36.Text = languageDict("MainsXMFRReactivePow.Rate")
            Label35.Text = languageDict("kVAr")
            Label181.Text = languageDict("ExportedPower")
            Lbl_ExpPowFactor.Text = languageDict("ExportedPowerFactor")
            Lbl_MinExpPow.Text = languageDict("MinExpPow")
            Lbl_ExpPowRamp.Text = languageDict("ExpPowRamp")
            Lbl_FreqBarrier.Text = languageDict("FreqBarrier")
            Label176.Text = languageDict("CommandkWGGain")
            Label168.Text = languageDict("CommandkWPGain")
            Label174.Text = languageDict("CommandkWIGain")
            Label172.Text = languageDict("CommandkWDGain")
            Label170.Text = languageDict("CommandkVArGGain")
            Label165.Text = languageDict("CommandkVArPGain")
            Label183.Text = languageDict("CommandkVArIGain")
            Label185.Text = languageDict("CommandkVArDGain")
            '--------- PANEL G59 Protections  ---------
            TbPg_G59Protections.Text = languageDict("G59Protections")
            ' G59 protections: parallel check delay, reverse power, rate-of-change and vector
            ' shift limits, each with its unit.
            GrBxCnt_SynchG59Protections.Text = languageDict("G59Protections")
            Label200.Text = languageDict("ParallelCheckDelay")
            Label197.Text = languageDict("MainsRevPowLmt")
            Label195.Text = languageDict("R.o.C.o.F.Limit")
            Label193.Text = languageDict("VectorShiftLimit")
            Label198.Text = languageDict("sec")
            Label196.Text = languageDict("kW")
            Label194.Text = languageDict("Hz/sec")
            Label192.Text = languageDict("Degree")
            '--------- PANEL Up-Down Output  ---------
            TbPg_UpDownPlsOutput.Text = languageDict("UpDownPlsOutput")
            ' Up/down pulse output: minimum, maximum and delay captions for speed and for voltage
            ' pulses.
            GrpBx_Synch_UpDownPlsOutput.Text = languageDict("UpDownPlsOutput")
            Lbl_SpeedPulseMin.Text = languageDict("SpeedPlsMin")
            Lbl_SpeedPulseMax.Text = languageDict("SpeedPlsMax")
            Lbl_SpeedPulseDelay.Text = languageDict("SpeedPlsDelay")
            Lbl_VoltPulseMin.Text = languageDict("VoltPlsMin")
            Lbl_VoltPulseMax.Text = languageDict("VoltPlsMax")
            ' Last assignment. Reaching this line means every earlier lookup and index succeeded,
            ' since any exception would have jumped past it to the empty Catch.
            Lbl_VoltPulseDelay.Text = languageDict("VoltPlsDelay")


        Catch ex As Exception
        End Try
    End Sub

End Class

End Namespace
