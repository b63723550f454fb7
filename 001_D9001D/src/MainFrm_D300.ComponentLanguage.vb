' Translates the captions of the main window by reading fixed keys from languageDict and writing
' each result into a control's Text, a grid column's HeaderText, a chart title or an existing
' combo box item. The single method walks the window in layout order: panel buttons and menus, the
' scada and configuration tree views, the scada pages, then the configuration pages for module,
' genset, mains, engine, analog senders, digital inputs and outputs, and communication.
' languageDict is the only state it reads. Each control, tree node, grid column and combo item it
' indexes has to exist already for the walk to reach the end. Many keys are shared, so one
' dictionary entry often sets several captions at once.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Management
Imports System.Math
Imports System.Security.Cryptography            'AES
Imports DK.Crypto                               'DK


Imports DK
Imports DK.CustomProgressBar
Imports DK.Diagnostics
Imports DK.DKChartFunctions
Imports DK.Ports
Imports DK.ModbusRTU
Imports DK.MobileNetwork
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

#Region "Diagnostic"

    ''' <summary>
    ''' Relabels the main window from whatever languageDict holds when this is called, so the new
    ''' language must be loaded into it first. Only Text, HeaderText, titles and list entries
    ''' change; values, checked states and selections are left as they are. It must run on the
    ''' thread that owns the form, as Windows Forms requires for control updates.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' The order of the assignments sets where old and new captions divide when one of them
        ' throws. For example, an exception while relabelling the event log grid leaves the menus,
        ' both tree views and the scada pages above it in the new language, while every
        ' configuration page below it keeps its previous captions.
        Try

            'Change Panel Button Captions

            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            ' Keys follow the dictionary, not the control names. The read-from-file button reads
            ' LoadFromFile and the write-to-device button reads SaveToDevice, so a control can be
            ' renamed without touching the language data, but a key can only be renamed together
            ' with the data.
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            ' ReadFromDevice and WriteToFile are read again for the two event log buttons on the
            ' scada side. The panel buttons and the event log buttons therefore share one pair of
            ' dictionary entries and show the same captions.
            Btn_WrToFile.Text = languageDict("WriteToFile")

            'Change Menu Caption

            FileToolStripMenuItem.Text = languageDict("File")
            ' Each menu item is given its text on its own line. Setting the File item's text has
            ' no effect on the items beneath it, so a new submenu entry added to the form needs
            ' its own assignment here to be translated.
            ExitToolStripMenuItem.Text = languageDict("Exit")

            ToolsToolStripMenuItem.Text = languageDict("Tools")
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            ' Enable and Disable are plain shared keys. Enable is read again for the crank-cut and
            ' J1939 enable checkboxes and for the GSM group box title, so its translation has to
            ' read well as a menu entry, a checkbox caption and a group heading.
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            ' Only the caption changes. The checked or enabled state of this and the other Tools
            ' entries is left as it was before the call.
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")

            ' Only the caption of the Language menu item itself is set. Nothing in this method
            ' adds, removes or relabels the items beneath it.
            LanguageToolStripMenuItem.Text = languageDict("Language")
            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")
            ' The upload menu entries are relabelled like the others. The text they show comes
            ' only from the dictionary entries UploadLogo and UploadLang.
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")

            'Change Main Tab Caption

            TbPg_ScadaMain.Text = languageDict("Scada")
            ' The two top-level tab captions come from Scada and Configuration. The tree views
            ' relabelled next read their own keys, so a tree caption and a tab caption can differ
            ' even where they describe the same area.
            TbPg_ConfigMain.Text = languageDict("Configuration")

            'Change Tree Views Caption

            TrVw_MainScd.Nodes(0).Text = languageDict("General")
            ' The scada tree is addressed by position 0 to 12, so it needs at least thirteen
            ' top-level nodes in this order. Its captions agree with the scada tab pages
            ' relabelled further down only because both read the same keys, for example Mains,
            ' Harmonics and EventLog.
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine")
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs")
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs")
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics")
            ' Alarms is read here, for the general page's alarm heading and for the alarm scada
            ' tab. The three places change together when that entry changes.
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms")
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters")
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog")
            ' UserPage and UserOutputs are read again for the matching tab pages. UserOutputs is
            ' also the prefix of the four numbered output labels on the user outputs page.
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage")
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")


            ' Child nodes are indexed inside their parent, so the first index picks the group and
            ' the second the page within it. Both levels must keep the order used here.
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")
            ' The module group needs at least nine children, index 0 to 8. If a node were inserted
            ' at the front, Functionality would land on the new node and Screen on the node that
            ' used to read Functionality, so every caption after it would be off by one.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            ' The Options key is used for a child of the module, genset and engine groups alike.
            ' It is read again for several tab pages and group boxes below, so one translation
            ' serves every Options caption.
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")

            ' The configuration tree reads the singular Generator key, while the scada tree and
            ' scada tab read Generators and the panel reads Genset. These are three separate
            ' dictionary entries.
            TrVw_MainConfig.Nodes(1).Text = languageDict("Generator")
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict("Display")
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict("Current")
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict("Load")
            ' LoadManagement is read for this node, for the load management tab page and for the
            ' load shedding group box. The node and both controls therefore always show the same
            ' caption.
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict("LoadManagement")
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict("ContactorBlock")

            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            ' The mains group needs at least five children, index 0 to 4. Topology, Timers,
            ' Voltage and Frequency are the same keys as in the genset group, so both groups show
            ' identical child captions.
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock")

            TrVw_MainConfig.Nodes(3).Text = languageDict("Engine")
            ' The engine group needs at least twelve children, index 0 to 11. Each child has a
            ' matching tab page further down that reads the same key, from Options through CAN.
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
            ' CAN is the last engine child. Its key is also read for the engine CAN tab page, so
            ' tree node and tab page stay in step.
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict("CAN")

            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            ' The three sender nodes must stay in the same order as the Sender01 to Sender03 tab
            ' pages relabelled further down, so tree and tab captions stay in step.
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")


            ' Groups 5 and 6 have only their child at index 0 relabelled. Any further child node
            ' in either group keeps whatever text it already had.
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            ' Keys must match the dictionary spelling exactly, including odd spellings such as
            ' this one. Changing a key here without changing the language data makes the lookup
            ' fail and stops the rest of the relabelling.
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")

            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            ' StandartOutputs(0104) is read again for the scada output tab page. The output
            ' configuration tab reads the differently spelled StdOutputs(0104).
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(0104)")

            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            ' The communication group needs at least five children, index 0 to 4. The fifth reads
            ' RS232, and the tab page named TbPg_ComCnfgRS485 and its group box read the same key,
            ' so all three show one caption.
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("RS232")

            'GENERAL tab

            TbPg_General.Text = languageDict("General")

            'change Panel Buttons text

            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant
            ' ToUpperInvariant applies culture-neutral casing, so the panel captions do not depend
            ' on the culture the program runs under. For example, a stored value of auto becomes
            ' AUTO on any machine. The panel reads Genset here, unlike the Generators key used in
            ' the trees.
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant
            ' Unlike its neighbours, this caption is used as stored with no case change. Any
            ' capitals must already be in the Run_Big entry.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant
            ' Stop and Test are upper-cased like the other panel labels. The same Stop entry is
            ' not read anywhere else in this method.
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant

            ' The Mains entry is shown here as stored and on the panel button in upper case, so
            ' one dictionary value serves both. The value should not depend on its case to read
            ' correctly.
            Lbl_Gnrl_Mains.Text = languageDict("Mains")
            ' The colon is added in code, so dictionary entries for these labels must not include
            ' one, or it would appear twice.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") & ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") & ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") & ":"
            ' The phase to phase keys join two phase names with a hyphen, VL1-L2, VL2-L3 and
            ' VL3-L1. They follow the same rotating order as the control names, so the third label
            ' pairs L3 with L1.
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":"

            ' The current keys read IL1-N, IL2-N and IL3-N even though the control names end only
            ' in the phase number. The key is what ties a label to its translation.
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") & ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") & ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") & ":"

            ' The general page uses the short Freq key, while the mains and generator detail pages
            ' use Frequency. The summary and the detail view can therefore carry a short and a
            ' long form of the word.
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") & ":"

            ' The totals on the general page use the compact keys PTot, QTot, STot and PFTot. The
            ' detail pages use the separate Total key under each power heading, so the two pages
            ' do not share these captions.
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") & ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") & ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") & ":"

            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") & ":"


            ' The genset heading uses the Genset key without case change. The panel button reads
            ' the same key upper-cased.
            Lbl_Gnrl_Gens.Text = languageDict("Genset")
            ' The genset block reuses the same keys as the mains block above. Changing a shared
            ' entry in the language data changes both blocks.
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
            ' The reactive power label for the genset block is named with kVar, unlike kVAr in the
            ' mains block. It still reads the QTot key like its mains counterpart.
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict("QTot") & ":"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict("STot") & ":"

            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict("PFTot") & ":"


            Lbl_Gnrl_Engn.Text = languageDict("Engine")
            ' BatteryVoltage is read here with a colon added, on the engine scada page without
            ' one, and as an event log column header. One dictionary entry serves all three.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") & ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") & ":"

            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") & ":"

            ' The general page uses the short EngineTemp and OilTemp keys. The engine page and the
            ' event log grid use EngineTemperature and OilTemperature, so each pair is a separate
            ' dictionary entry.
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") & ":"

            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") & ":"

            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") & ":"

            ' Running hours appear under three different keys: RunHours on this page,
            ' EngineRunHours on the counters page and EngineHours in the event log grid. Each
            ' needs its own translation.
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") & ":"

            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") & ":"

            ' Each of the six service countdown labels has its own numbered key, HrstoEngSrv1 to
            ' DaytoEngSrv3. The counters page uses the longer HoursToEngineService and
            ' DaysToEngineService keys for the same quantities.
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") & ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") & ":"

            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")

            TbPg_MainsScd.Text = languageDict("Mains")
            ' The mains and generator detail pages read the same heading keys,
            ' PhaseToNeutralVoltages, PhaseToPhaseVoltages and Currents. A change to one of these
            ' entries changes both pages.
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            ' Keys may hold punctuation such as the slash in Frequency/NeutralCurrent or the
            ' trailing period in NeutralCurr. The period and slash are part of the key and have to
            ' appear in the language data exactly as written here.
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            ' The power headings carry the quantity symbol in the key itself, for example
            ' ActivePower(P). The symbol in the caption therefore comes from the translation and
            ' is not added by code.
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")
            ' The four per-quantity totals share the single Total key, so one translation serves
            ' active, reactive, apparent power and power factor.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")

            ' The generator page mirrors the mains page line for line with identical keys. Only
            ' the tab page caption, Generators, differs between the two.
            TbPg_GenScd.Text = languageDict("Generators")
            Lbl_Gen_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            Lbl_Gen_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            Lbl_Gen_Cap_Cur.Text = languageDict("Currents")
            Lbl_Gen_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            Lbl_Gen_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Gen_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            Lbl_Gen_Cap_P.Text = languageDict("ActivePower(P)")
            Lbl_Gen_Nm_kW_Tot.Text = languageDict("Total")
            Lbl_Gen_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict("Total")
            Lbl_Gen_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict("Total")
            Lbl_Gen_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict("Total")

            TbPg_EngineScd.Text = languageDict("Engine")
            ' The engine page captions take no colon, unlike the same quantities on the general
            ' page. The dictionary entries should therefore not end in a colon themselves.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")
            ' CanopyTemperature is also the header of event log column 16. The scada label and the
            ' grid column share the entry.
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")

            TbPg_DigINScd.Text = languageDict("DigitalInputs")

            ' TabPage1 and the numbered Label controls below are matched to their keys only by
            ' this assignment. Their names give no hint of the caption they get.
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")
            ' All eight function labels are set to the same generic DigitalInput caption. Any text
            ' they held before the call is replaced, so after it they read alike until something
            ' writes them again.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")

            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")


            TabPage7.Text = languageDict("StandartOutputs(0104)")
            ' Label347, Label346 and Label345 are the output page's column headings. They mirror
            ' the three input headings but read OutputNumber in place of InputNumber.
            Label347.Text = languageDict("OutputNumber")
            Label346.Text = languageDict("FunctionName")
            Label345.Text = languageDict("State")
            ' Like the input rows, the four output function labels are all set to the single
            ' DigitalOutput caption. Whatever they showed before the call is overwritten.
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")

            TbPg_AnINScd.Text = languageDict("AnalogInputs")
            Lbl_AnIN_Cap_No.Text = languageDict("Input")
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")
            ' Value is read for two separate column headings on the analog inputs page. Both show
            ' the same caption.
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")
            ' Each of the three analog input function labels is set to the generic InputFunction
            ' caption. Any earlier text is replaced.
            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")

            TbPg_HarmScd.Text = languageDict("Harmonics")
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")
            ' The harmonic channel selector label and the chart title read different keys,
            ' HarmonicChannelSelection and HarmonicChannel. They can be translated separately.
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            ' Titles(0) and ChartAreas(0) must already exist on the chart; indexing an empty
            ' collection throws and stops the rest of the relabelling.
            THDChart.Titles(0).Text = languageDict("HarmonicChannel")
            ' Only the title and the X axis title of the harmonic chart are set. The Y axis keeps
            ' its existing text whatever language is loaded.
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")

            ' The scope chart's X axis title is set from the millisecond key, so that entry should
            ' read as a time unit in every language.
            ScopeChart.Titles(0).Text = languageDict("ScopeMeter")
            ' As with the harmonic chart, the scope chart's Y axis title is not set here and keeps
            ' its existing text.
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")

            TbPg_AlarmScd.Text = languageDict("Alarms")
            ' The alarm page headings read ShutDown, LoadDump and Warning. The same keys name the
            ' event log checkboxes and the entries of the alarm level and action lists, so one
            ' translation serves all of them.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")

            TbPg_CntrsScd.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            ' The column heading reads Counters, the same key as the tab page caption above it.
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")
            Lbl_Cntrs_GensRun_Str.Text = languageDict("GeneratorRuns")
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict("GeneratorCranks")
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict("GeneratorOnLoad")
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours")
            ' The inductive and capacitive counters differ only in the parenthesised word inside
            ' the key. Both full keys, with their parentheses, have to exist in the language data.
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict("GeneratorTotalActivePower")
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict("GeneratorTotalReactivePower(Inductive)")
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict("GeneratorTotalReactivePower(Capacitive)")
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict("HoursToEngineService1")
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict("DaysToEngineService1")
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict("HoursToEngineService2")
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict("DaysToEngineService2")
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict("HoursToEngineService3")
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict("DaysToEngineService3")
            ' The mains energy keys use KWh and KVArh with a capital K, and the Ind and Cap
            ' suffixes sit in parentheses. They must be matched exactly.
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh")
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)")
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)")
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict("ExportedKWh")
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict("FuelFillingCnt")
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict("FuelConsumption")
            ' CounterReset is shared by five reset buttons: runs, cranks, active power and both
            ' reactive power counters. The engine run hours button reads its own SetEngineRunHours
            ' key instead.
            Btn_Rst_GenRun.Text = languageDict("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset")
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset")
            ' Each service reset button has its own numbered key. The third, named
            ' Btn_Rst_EngHrs3, reads Service-3CountersReset like its two siblings do for 1 and 2.
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset")
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh")
            ' The set buttons use abbreviated keys with periods, such as SetM.Tot.KVArh(Ind) and
            ' SetExp.KWh. The periods and parentheses are part of the key.
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")
            ' The fuel consumption button reads SetFuelConsumptionCnt, while its counter label
            ' reads FuelConsumption. The button and the label are separate entries.
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")
            ' AllCountersReset is used only for this button. It is distinct from the CounterReset
            ' key shared by the individual buttons.
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")

            TbPg_EvntLogScd.Text = languageDict("EventLog")
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")
            ' Grid columns are addressed by index 0 to 26, so this block must follow the column
            ' order of the event log grid. The grid needs at least 27 columns, or a missing one
            ' throws.
            DtGrdVw_Event.Columns(0).HeaderText = languageDict("EventNo")
            DtGrdVw_Event.Columns(1).HeaderText = languageDict("Event")
            ' The Date-Time column only has its header changed. The date and time values already
            ' in the grid rows are not reformatted by this method.
            DtGrdVw_Event.Columns(2).HeaderText = languageDict("Date-Time")
            DtGrdVw_Event.Columns(3).HeaderText = languageDict("Mode")
            DtGrdVw_Event.Columns(4).HeaderText = languageDict("State")
            DtGrdVw_Event.Columns(5).HeaderText = languageDict("MainsVoltage")
            ' Column headers ending in a period, such as MainsFreq. and GensetFreq., read keys
            ' that include that period. The stored translation supplies the whole header.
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
            DtGrdVw_Event.Columns(19).HeaderText = languageDict("BatteryVoltage")
            DtGrdVw_Event.Columns(20).HeaderText = languageDict("ChargeVoltage")
            DtGrdVw_Event.Columns(21).HeaderText = languageDict("EngineHours")
            DtGrdVw_Event.Columns(22).HeaderText = languageDict("AirFilterDiff.Pressure")
            DtGrdVw_Event.Columns(23).HeaderText = languageDict("AmbientAirTemperature")
            DtGrdVw_Event.Columns(24).HeaderText = languageDict("ExhaustGasTemperature")
            ' The last two columns read the short keys Spn and Fmi. The J1939 mask labels on the
            ' CAN page use the separate J1939SPNMask and J1939FMIMask keys.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")

            TbPg_UsrPgScd.Text = languageDict("UserPage")
            ' No and Value are reused from the counters page headings. The user page and the
            ' counters page therefore share those column captions.
            Lbl_UsrPg_Cap_No.Text = languageDict("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")

            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")

            Label76.Text = languageDict("OutputName")
            ' Label76 and Label77 are the column headings of the user outputs page. Their captions
            ' come from OutputName and Control.
            Label77.Text = languageDict("Control")
            ' The output number is appended after the translated word. A language that puts the
            ' number first cannot be matched by the dictionary alone.
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") & " 1"
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") & " 2"
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") & " 3"
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") & " 4"

            ' All four user output buttons share one key, so they always show the same caption.
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict("ON/OFF")
            Btn_UserOutputs_4.Text = languageDict("ON/OFF")

            'CONFIGURE main tab

            'CONFIGURE Device tab

            TbPg_DevCnfgFnct.Text = languageDict("Functionality")

            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")
            ' Functionality is read for the module tab page, the tree node and this label. All
            ' three change together.
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")
            ' Only the checkbox captions change here. Their checked states, which carry the device
            ' settings, are left untouched.
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")

            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")
            ' The CT location radio buttons reuse the general Genset and Load keys. Their captions
            ' match those words elsewhere in the window.
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")
            ' CTSeconder is the key as stored. A translation file has to use this exact spelling
            ' for the checkbox to be found.
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")

            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")

            TbPg_DevCnfgScr.Text = languageDict("Screen")
            ' The two screen group boxes, the tab page and the tree node all read the Screen key.
            ' They cannot be given different captions without adding a key.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")
            ' Unit labels such as this one read short keys like sec, min, hour and Hz. One entry
            ' per unit serves every page that shows it.
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")
            ' This label's text is set again to the sec key in the engine timers section further
            ' down. That later value is the one left shown.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")

            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")
            ' This label sits beside the default display combo box, whose five entries are
            ' translated just below. Items are replaced by index, so the box's current selection
            ' index still points at the same entry.
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")

            ' A combo entry is replaced at its index, not added, so the item count stays the same
            ' and each slot keeps its meaning. The box must already hold at least five entries, or
            ' this assignment throws and ends the method early.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")
            ' The Amps-Hz and kW-Pf entries combine two units in one key. The hyphen is part of
            ' the key, and the translation decides how the pair is written.
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")

            ' Only the two entries' text changes. Slot 0 stays the English choice and slot 1 the
            ' local one whatever language the tool itself shows.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")

            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")
            ' The RTC group has only its title and the coefficient label translated. The value box
            ' beside them is left as it is.
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")

            TbPg_DevCnfgOpt.Text = languageDict("Options")
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ' EnableUnitNotTestedWrn. and EnableAutoNotReadyWrn. end in a period that belongs to
            ' the key. The dictionary has to store them with it.
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")

            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict("EventLogsEnable")
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict("PGMEntrance")
            ChckBx_Cnfg_EvntPrdc.Text = languageDict("Periodic")
            ChckBx_Cnfg_EvntMdChng.Text = languageDict("ModeChange")
            ' The event log checkboxes for shutdown, load dump and warning read the same keys as
            ' the alarm page headings. Translating those entries renames both places.
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict("ShutDown")
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict("LoadDump")
            ChckBx_Cnfg_EvntWrn.Text = languageDict("Warning")
            ChckBx_Cnfg_EvntMnFail.Text = languageDict("MainsFail")
            ChckBx_Cnfg_EvntEngStr.Text = languageDict("EngineStarted")
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict("GensetOnLoad")
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict("MainsRestore")
            ChckBx_Cnfg_EvntEngStp.Text = languageDict("EngineStopped")
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict("GensetOffLoad")

            TbPg_DevCnfgTmr.Text = languageDict("Timers")
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict("AlarmTimers")
            ' InternittentAlarmRelay is the key exactly as it appears in the language data. Any
            ' spelling change here has to be made in the data too.
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict("InternittentAlarmRelay")
            Lbl_Cnfg_FltHldOf.Text = languageDict("FaultHoldOff")
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict("sec")
            Lbl_Cnfg_AlrmRly.Text = languageDict("AlarmRelay")
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_FlshRlyOn.Text = languageDict("FlashingRelayOn")
            ' The flashing relay on and off timers show minutes, while the fault hold-off and
            ' alarm relay timers above them show seconds. Each unit label reads the key for its
            ' own unit.
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict("min")
            Lbl_Cnfg_FlshRlyOff.Text = languageDict("FlashingRelayOff")
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict("min")

            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual")
            ' The spaces after the translated text become part of the checkbox caption.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") + "          "

            TbPg_DevCnfgExc.Text = languageDict("Exercise")
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")
            ' Period is read both here and on the data logging page. The two labels share one
            ' translation.
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")

            ' Slot 0 is weekly and slot 1 monthly. Translating must not swap them, because the
            ' slot position is what identifies the choice.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")

            ' All seven week boxes get the same four entries in the same order, so a given index
            ' means the same week in every row. Change all seven together.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict("4.Week")

            ' Each of the seven week boxes needs at least four items. With fewer, the first
            ' missing index throws and the remaining week boxes, the day boxes and all later pages
            ' keep their old captions.
            CmbBx_Cnfg_MdExrWk2.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk2.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk2.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk2.Items(3) = languageDict("4.Week")

            CmbBx_Cnfg_MdExrWk3.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk3.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk3.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk3.Items(3) = languageDict("4.Week")

            CmbBx_Cnfg_MdExrWk4.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk4.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk4.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk4.Items(3) = languageDict("4.Week")

            CmbBx_Cnfg_MdExrWk5.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk5.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk5.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk5.Items(3) = languageDict("4.Week")

            CmbBx_Cnfg_MdExrWk6.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk6.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk6.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk6.Items(3) = languageDict("4.Week")

            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict("4.Week")

            ' All seven day boxes list Monday first and Sunday last at indexes 0 to 6. The same
            ' order is used by the weekly schedule labels further down.
            CmbBx_Cnfg_MdExrDay1.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay1.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay1.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay1.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay1.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay1.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay1.Items(6) = languageDict("Sunday")

            ' Each day box needs at least seven items, index 0 to 6. The day captions are the same
            ' dictionary entries as the weekly schedule row labels, so both places show one
            ' spelling per day.
            CmbBx_Cnfg_MdExrDay2.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay2.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay2.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay2.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay2.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay2.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay2.Items(6) = languageDict("Sunday")

            CmbBx_Cnfg_MdExrDay3.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay3.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay3.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay3.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay3.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay3.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay3.Items(6) = languageDict("Sunday")

            CmbBx_Cnfg_MdExrDay4.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay4.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay4.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay4.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay4.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay4.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay4.Items(6) = languageDict("Sunday")

            CmbBx_Cnfg_MdExrDay5.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay5.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay5.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay5.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay5.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay5.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay5.Items(6) = languageDict("Sunday")

            CmbBx_Cnfg_MdExrDay6.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay6.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay6.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay6.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay6.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay6.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay6.Items(6) = languageDict("Sunday")

            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")

            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule")
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday")
            ' AllAuto and AllOff are shared by all fourteen schedule buttons, an on and an off
            ' button for each day. Changing either entry renames all seven buttons of that kind.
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

            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery")
            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery")
            ' Label4, Label5 and Label2 are the remote battery captions for charge voltage, charge
            ' timer and discharge limit. ChargeVoltage is the same key used on the engine page and
            ' the crank-cut page.
            Label4.Text = languageDict("ChargeVoltage")
            Label5.Text = languageDict("ChargeTmr")
            Label2.Text = languageDict("DischargeLmt")

            TbPg_DevCnfgTime.Text = languageDict("Time")
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            ' The two time source radio buttons read PCTime and UserTime. Which one is checked is
            ' not changed by relabelling.
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")
            ' This caption is built from two keys joined by a space. Word order is fixed by this
            ' code, not by the translation.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") & " " & languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            ' The time zone unit reads the hour key, the same entry used for the service interval
            ' units on the engine page.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")

            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            ' Data logging shows its period in seconds through the shared sec key.
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")

            'genset 
            TbPg_GensCnfgCnt.Text = languageDict("Topology")
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            ' PhaseOrderCheck is read for both the genset and the mains checkbox, so the two pages
            ' show the same caption.
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            ' The genset and mains connection type lists get the same eight keys in the same
            ' slots. Keep them paired so one index means the same wiring on both pages.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            TbPg_GensCnfgOpt.Text = languageDict("Options")
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict("PrimaryValues")
            Lbl_Cnfg_GnNomVlt1.Text = languageDict("NominalVoltage")
            ' The phase to neutral and phase to phase nominal labels both read NominalVoltage. In
            ' this group only the VPh-N unit label is set, so the unit text is what tells the two
            ' apart.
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

            ' GroupBox1 and the numbered labels inside it form the tertiary group. They read the
            ' same keys as the primary and secondary groups above, apart from the TertiaryValues
            ' title.
            GroupBox1.Text = languageDict("TertiaryValues")
            Label229.Text = languageDict("NominalVoltage")
            Label224.Text = languageDict("VPh-N")
            Label207.Text = languageDict("NominalVoltage")
            Label223.Text = languageDict("NominalFrequency")
            Label222.Text = languageDict("Hz")

            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            ' The voltage transformer group translates only its Ratio label.
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")

            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")

            TbPg_GensCnfgDsp.Text = languageDict("Display")
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues")
            ' The three displayed nominal voltage labels read numbered keys, NominalVoltage-1 to
            ' NominalVoltage-3. Each shares the VPh-N unit key.
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N")
            Label116.Text = languageDict("NominalVoltage-3")
            Label115.Text = languageDict("VPh-N")

            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")
            ' CrunkCuttingVoltage is the key exactly as stored. The crank-cut page uses different
            ' keys for its own captions.
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")

            TbPg_GensCnfgTmr.Text = languageDict("Timers")
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_GnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnRevPow_Tmr.Text = languageDict("ReversePower")
            Lbl_Cnfg_GnRevPow_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrLd_Tmr.Text = languageDict("OverLoad")
            Lbl_Cnfg_GnOvrLd_Tmr_Unt.Text = languageDict("sec")
            ' MainsWaitTmr is the only genset timer label whose key ends in Tmr. Its unit label
            ' reads sec like the four above it.
            Lbl_Cnfg_GnLnWait_Tmr.Text = languageDict("MainsWaitTmr")
            Lbl_Cnfg_GnLnWait_Tmr_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays")
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract")
            ' The load add delay is shown in seconds and the load add-subtract delay in minutes.
            ' The load management page repeats this split with its own keys.
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min")

            TbPg_GensCnfgVolt.Text = languageDict("Voltage")
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")
            ' These four labels get the same keys as the four above. They are a second set of
            ' captions for the same limits.
            Label201.Text = languageDict("LowVoltageShutdown")
            Label204.Text = languageDict("LowVoltageWarning")
            Label203.Text = languageDict("HighVoltageWarning")
            Label202.Text = languageDict("HighVoltageShutdown")
            ' V1, V2 and V3 units are separate keys, so each set can carry its own unit text.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")
            Label177.Text = languageDict("V2Ph-N")
            Label142.Text = languageDict("V2Ph-Ph")
            Label88.Text = languageDict("V3Ph-N")
            Label86.Text = languageDict("V3Ph-Ph")


            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")
            ' Timer is read for the fail timer label of many groups across the genset, mains and
            ' engine pages. One translation serves all of them.
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")
            ' Action is read for both unbalance groups, voltage here and current on the current
            ' page.
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")
            ' Here the slots are None, ShutDown, LoadDump, Warning. The unbalance current list and
            ' the three service alarm level lists use the same four keys in the same order.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")

            TbPg_GensCnfgFrq.Text = languageDict("Frequency")
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")
            ' The three frequency limit unit labels read Hz-1, Hz-2 and Hz-3, following the
            ' numbered pattern of the voltage unit keys.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")
            Label232.Text = languageDict("Hz-2")
            Label238.Text = languageDict("Hz-3")


            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")
            ' This label, though its name ends in _Val, receives the sec unit text.
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")

            TbPg_GensCnfgCur.Text = languageDict("Current")
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")

            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")
            ' The three over current labels read numbered keys OverCurrent1 to OverCurrent3.
            ' Label89 holds the third.
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")
            Label89.Text = languageDict("OverCurrent3")

            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")
            ' This list has only two slots and starts at ShutDown, not None. Index 0 here does not
            ' mean the same as index 0 in the four-entry action lists.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")

            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")
            ' The unbalance current label reads the Current key, the same entry as the current tab
            ' page and tree node.
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")

            TbPg_GensCnfgLoad.Text = languageDict("Load")
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict("ReversePower")
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict("Warning")
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict("LoadDump")
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict("OverLoad")
            ' The overload group reads the short Limit key for the load dump level and a separate
            ' OverLoadWarnLimit key for the warning level.
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict("Limit")
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict("OverLoadWarnLimit")

            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")
            ' In the load management group the add delay is shown in seconds and the add-subtract
            ' delay in minutes. The keys end in Delay, unlike the LoadAdd keys on the timers page.
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")

            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict("MultiLoadManagement")
            ' The multi load labels read MultiLoadSubstract, MultiLoadAdd and four start and wait
            ' keys. Each of the four start and wait timers has a sec unit label.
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

            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")
            ' ContactorTimer is read here and in the mains contactor block, each with a sec unit
            ' label.
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")

            GroupBox3.Text = languageDict("Options")
            ' Label199 reads the genset breaker auxiliary alarm level key. The mains block reads
            ' MCBAuxiliaryAlarmLevel in the same position.
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")
            ' The circuit breaker auxiliary level list starts at LoadDump, so its index 0 differs
            ' from the other alarm level lists. The mains list at the same place uses the same
            ' order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning")
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")

            ' CircuitBraker is the key as stored, used for this group box and the mains one.
            ' CBClsPls, CBOpnPls and UnderVoltTmr label the pulse and undervoltage timers in both.
            GroupBox4.Text = languageDict("CircuitBraker")
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")


            'mains

            TbPg_MainsCnfgCnt.Text = languageDict("Topology")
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

            TbPg_MainsCnfgTmr.Text = languageDict("Timers")
            ' The mains timers group has only the voltage and frequency fail timers, both in
            ' seconds.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")

            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")
            ' The mains drop-out limit is labelled InstMainsDrpOut in the first column and DropOut
            ' in the second, by Label190. These are separate entries.
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")
            ' Label191, Label189 and Label190 repeat the low, high and drop-out captions for a
            ' second column. This follows the same pattern as the genset voltage labels.
            Label191.Text = languageDict("LowVoltage")
            Label189.Text = languageDict("HighVoltage")
            Label190.Text = languageDict("DropOut")

            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph")
            Label211.Text = languageDict("V2Ph-N")
            Label209.Text = languageDict("V2Ph-Ph")
            Label219.Text = languageDict("V3Ph-N")
            Label218.Text = languageDict("V3Ph-Ph")

            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec")

            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")
            ' Label242, Label234 and Label228 read Hz-1 to Hz-3. The mains frequency page thus
            ' uses the same numbered unit keys as the genset page.
            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")

            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")


            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")
            ' GroupBox2 and the numbered labels beneath it mirror the genset contactor block,
            ' reading the same keys in the same order.
            GroupBox2.Text = languageDict("ContactorBlock")

            Label247.Text = languageDict("ContactorTimer")
            Label246.Text = languageDict("sec")

            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options")
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel")
            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict("Warning")
            Label241.Text = languageDict("ContactorFailTmr")
            Label233.Text = languageDict("sec")

            GroupBox5.Text = languageDict("CircuitBraker")
            Label245.Text = languageDict("CBClsPls")
            Label240.Text = languageDict("sec")
            Label244.Text = languageDict("CBOpnPls")
            Label237.Text = languageDict("sec")
            Label243.Text = languageDict("UnderVoltTmr")
            Label236.Text = languageDict("sec")

            'engine
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed")
            ' The three nominal speed labels read NomRPM1 to NomRPM3, each with an Rpm unit label.
            ' Label121 and Label110 hold the third pair.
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
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")
            ' The heating method radio buttons read Timer and TimerAndTemperature. The checked one
            ' is not changed.
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")

            TbPg_EngineCnfgTmr.Text = languageDict("Timers")
            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_BatVltFail_Tmr.Text = languageDict("BatteryVoltageFail")
            Lbl_Cnfg_RpmFail_Tmr.Text = languageDict("RPMFail")
            ' The engine start delay is the only timer in this group whose unit label reads min;
            ' each of the other sixteen reads sec.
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

            ' This runs after the earlier min assignment to the same label, so sec is the unit
            ' that finally appears.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict("min")
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict("sec")
            ' The unit label for the pre-transfer delay is named Lbl_Cnfg_PriotToTransfer_Tmr_Unt,
            ' while its caption label is named Lbl_Cnfg_PriorToTransfer_Tmr. The two are separate
            ' controls.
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

            TbPg_EngineCnfgSpd.Text = languageDict("Speed")
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm")
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")


            ' Label188, Label187, Label180 and Label122 give a second set of speed limit captions.
            ' They use the long ShutdownLowLimits style keys, while the first set uses abbreviated
            ' ones.
            Label188.Text = languageDict("ShutdownLowLimits")
            Label187.Text = languageDict("WarningLowLimits")
            Label180.Text = languageDict("WarningHighLimits")
            Label122.Text = languageDict("ShutdownHighLimits")

            ' The three speed unit labels use distinct keys numbered 1 to 3 rather than sharing
            ' Rpm.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")

            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail")
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")

            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")
            ' AlternatorPolePair labels the pole pair setting used with the FromFrequency option
            ' above it. Only the caption is set here.
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")

            TbPg_EngineCnfgMpu.Text = languageDict("MPU")
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")
            ' The magnetic pickup page translates its check, alarm level, delay and crank teeth
            ' captions. Only the delay has a unit label.
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")

            TbPg_EngineCnfgBat.Text = languageDict("Battery")
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict("VoltageLimits")
            ' The battery limit labels reuse the LowVoltageShutdown style keys from the genset
            ' voltage page. Their units all read Vdc.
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

            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")
            ' The charge run voltage is shown in Vdc and the charge run time in min.
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")

            TbPg_EngineCnfgChrg.Text = languageDict("Charge")
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")

            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")

            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut")
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed")
            ' ChargeVoltage is read again for the crank-cut charge voltage label. Its unit label
            ' reads Vdc.
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc")


            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank")
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")
            ' The crank-cut checkbox reads the plain Enable key, shared with the menu entry and
            ' the J1939 checkbox.
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")

            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")

            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict("Pump")
            Lbl_Cnfg_LLim_Pmp.Text = languageDict("LowLimit")
            Lbl_Cnfg_HLim_Pmp.Text = languageDict("HighLimit")
            ' The fuel filling timer is shown in seconds.
            Lbl_Cnfg_FillOutTmr.Text = languageDict("FuelFillingTmr")
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict("Tank")
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict("Capacity")
            ' Tank capacity is labelled in Lts, a fixed key, independent of the liter or gallon
            ' choice in the fuel volume unit list below.
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict("Lts")

            GrpBx_Cnfg_Eng_FlCns.Text = languageDict("Consumption")
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict("Hourly")

            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters")
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict("FuelLevCntUnit")
            Label87.Text = languageDict("FuelPulseVol")
            ' Slot 0 is liters and slot 1 gallons. The unit chosen here is set by index, so the
            ' order must stay fixed.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")

            Lbl_FuelCntType.Text = languageDict("FuelCntType")
            ' Slot 0 is Filling and slot 1 Consumption. Consumption is the same key as the
            ' consumption group box title.
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")

            TbPg_EngineCnfgCool.Text = languageDict("Coolant")
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")
            ' Turn-On and Turn-Off are shared by the cooler, heater, canopy fan and ambient fan
            ' groups, eight labels in all.
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")

            TbPg_EngineCnfgFan.Text = languageDict("Fans")
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")

            TbPg_EngineCnfgSrvc.Text = languageDict("Service")
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1")

            ' The three service groups use the same Hoursto, Monthsto and AlarmLevel keys. Only
            ' the group titles and reset checkboxes have numbered keys.
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict("None")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict("Warning")
            ' Each service group's reset checkbox reads its own numbered key, RstSrv1 to RstSrv3.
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

            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options")
            ' MaintenanceDoneWarn is used only for this checkbox.
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")


            TbPg_EngineCnfgCan.Text = languageDict("CAN")
            ' Both J1939 group boxes read the J1939 key, so they show the same title.
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939")
            ChckBx_CanEnb_J1939.Text = languageDict("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType")
            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck")
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle")

            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939")
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly")
            ' SpeedAdjust, MsgDly and SpeedAbs label the J1939 speed settings.
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")

            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")
            ' The two J1939 alarm type lists have ShutDown in slot 0 and LoadDump in slot 1, with
            ' no None entry.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")

            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")

            ' The three sender pages below use the same keys, differing only in the page title
            ' key. A caption changed for one sender changes for all three.
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            GrpBx_Typ_Snd1.Text = languageDict("Type")
            Lbl_SndTyp_Snd1.Text = languageDict("Sender")
            Lbl_InpTyp_Snd1.Text = languageDict("Input")
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd1.Text = languageDict("Edit")
            GrpBx_Alrm_Snd1.Text = languageDict("Alarm")
            ' Type is read for the sender group box and for the alarm type label inside the alarm
            ' group, so both show the same caption.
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

            ' This key differs from the one used for the tree node and the scada tab, so the
            ' language data needs both entries.
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' The digital input configuration headings reuse Input and InputFunction from the
            ' analog inputs page. Latching, Sampling, Contact, Switch and InputDelay are used only
            ' here.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            ' This key is separate from the StandartOutputs one used above, and the dictionary
            ' must hold both.
            TbPg_DigOUTStdCnfg.Text = languageDict("StdOutputs(0104)")
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            ' The output page has just two headings, Output and OutputFunction.
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")

            TbPg_ComCnfgOpt1.Text = languageDict("Basic")
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")
            ' TCP/IPPort is the key with its slash. The Modbus address label reads the general
            ' Address key.
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")
            ' Selection and BaudRate label the modem and GPS settings. Only captions change, not
            ' the chosen values.
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")
            ' The six modem and GPS choices are identified by slot. Only their text is translated,
            ' and the order must stay as it is.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")

            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")
            ' Label230 and Label231 read Latitude and Longitude.
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")

            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            ' The two server port labels share the Port key with the SMTP port label.
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")

            TbPg_ComCnfgEmail.Text = languageDict("Email")
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict("Smtp")
            Lbl_Cnfg_EMailPort.Text = languageDict("Port")
            Lbl_Cnfg_EMailServer.Text = languageDict("MailServerName")
            Lbl_Cnfg_EMailAccnt.Text = languageDict("MailAccountName")
            Lbl_Cnfg_EMailPswrd.Text = languageDict("MailAccountPassword")

            GrpBx_Cnfg_Comm_EMail.Text = languageDict("Email")
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict("EmailOnIPChange")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict("EmailOnMainsChange")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict("EmailOnEngineRun/Stop")
            ' The email address labels read Address1 to Address3 without a hash sign, while the
            ' server addresses read Address#1 and Address#2. These are separate keys.
            Lbl_Cnfg_EMailAdrs1.Text = languageDict("Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict("Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict("Address3")

            TbPg_ComCnfgGsm.Text = languageDict("GSM")
            ' This group box title reads the plain Enable key, shared with the menu entry and the
            ' crank-cut and J1939 checkboxes.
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
            ' GSMSimCardPinNo and ServiceCenterNo label the SIM and message centre fields.
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo")

            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN")
            Lbl_Cnfg_ApnNm.Text = languageDict("Name")
            ' UserName and UserPassword label the APN credentials. Only the labels are translated;
            ' the entry boxes are not touched.
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword")

            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber")
            ' The four SMS number labels read No#1 to No#4, with the hash sign as part of each
            ' key.
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")

            TbPg_ComCnfgRS485.Text = languageDict("RS232")
            ' This is the last assignment. When it completes without an exception, every caption
            ' listed in this method shows the newly loaded language.
            GrpBx_Cnfg_Comm_RS232.Text = languageDict("RS232")


        Catch ex As Exception
#If _LOG_FRMDbugErrorsEnable = 1 Then
            ' This is reached when any lookup or index above throws. Everything sits in one Try
            ' block, so captions before the failing line show the new language and those after it
            ' keep their old text. The message box appears only when _LOG_FRMDbugErrorsEnable is
            ' 1; otherwise the failure is dropped without any sign.
            MessageBox.Show("MainFrm_D300/ChangeComponentLanguage()" + vbNewLine + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try

    End Sub
#End Region

End Class
End Namespace
