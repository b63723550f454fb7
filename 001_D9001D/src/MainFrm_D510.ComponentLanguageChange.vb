' Relabels the main device form in the language held in languageDict, so the whole interface can
' switch language while the program runs. One private routine works through the form in a fixed
' order: the file buttons, the menu, both navigation trees, every monitoring page and then every
' configuration page. For each control it writes the text stored under a fixed string key. Tree
' nodes, grid columns, chart titles and combo-box items are reached by position, so the routine
' relies on the designer having created exactly those nodes, columns and items in that order.
' Every write replaces the old value and never adds to it, so the routine can run again whenever
' the table is refilled.
Imports AquaGauge.Control
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO
Imports System.Timers
Imports System.Net
Imports System.ComponentModel
Imports System.Threading
Imports System.Reflection
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Change Component Language"
    ''' <summary>
    ''' Takes no arguments and returns nothing. Its only input is the current contents of
    ''' languageDict, and its only output is the Text, HeaderText, Title or Items values of controls
    ''' already on the form. Like any Windows Forms property write, it must run on the thread that
    ''' owns the form, and only after the controls exist. Two runs with the same table give the same
    ''' result, because every value is rebuilt from a fresh lookup and nothing is appended to what a
    ''' control already shows.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' The whole pass sits in one protected block, so the first lookup or positional index that
        ' throws ends it. Controls assigned before that point show the new language. Every later
        ' control keeps the text it had, which leaves the form partly translated. A key missing
        ' from the table, a tree with fewer nodes, or a combo with fewer items therefore only
        ' shows up as text that did not change.
        Try


            ' Left Buttons
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            ' Btn_RdFrmDev, just above, and Btn_Scd_Evnt_Read on the event log page both read the
            ' ReadFromDevice key. Btn_WrToFile and Btn_Scd_Evnt_Write both read WriteToFile. A
            ' single dictionary entry therefore relabels the left-hand button and the event log
            ' button together.
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            Btn_WrToFile.Text = languageDict("WriteToFile")

            'Menu Strip
            FileToolStripMenuItem.Text = languageDict("File")
            ' Menu items take the looked-up string as their Text exactly as stored. Under the
            ' normal ToolStripMenuItem rule, an ampersand inside that string marks the access key,
            ' so any keyboard shortcut letter has to be written into the translated entry itself.
            ExitToolStripMenuItem.Text = languageDict("Exit")
            ToolsToolStripMenuItem.Text = languageDict("Tools")
            ' The Enable and Disable keys used under password protection are generic. Enable is
            ' read again for several checkboxes and a group box on the configuration pages, such
            ' as J1939, crank cut with oil pressure, Ethernet and GSM. A translation picked for
            ' this menu must therefore also read correctly on those controls.
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")
            LanguageToolStripMenuItem.Text = languageDict("Language")
            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")
            ' UploadLanguageToolStripMenuItem is relabelled with the rest. After a new table is
            ' loaded and this routine runs again, the menu entry used for that step also shows in
            ' the new language.
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")

            ' Tree View Scada Main Page
            TbPg_ScadaMain.Text = languageDict("Scada")
            ' The two top-level tabs are set before the trees, but the order of these writes has
            ' no effect on the result. Each write is independent and touches only its own control,
            ' so the sections can be reordered freely, provided each write stays inside the
            ' protected block.
            TbPg_ConfigMain.Text = languageDict("Configuration")
            ' Nodes are reached by index, not by name. Positions 0 to 12 must be the thirteen
            ' top-level entries of the monitoring tree in exactly this order. If a node is
            ' inserted or moved in the designer, every following caption lands on the wrong node.
            ' An index past the end throws, and through the enclosing block that stops every
            ' assignment after this line.
            TrVw_MainScd.Nodes(0).Text = languageDict("General")
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine")
            ' Each monitoring node reads the same key as the tab page it leads to further down.
            ' For example, DigitalInputs is read here and again for TbPg_DigINScd, and Harmonics
            ' here and for TbPg_HarmScd. The node caption and the tab caption therefore always
            ' match, whatever the language.
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs")
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs")
            ' Harmonics, Alarms, Counters and EventLog are single keys read both here and on their
            ' tab pages. Alarms is read a third time, for the alarm caption on the General page.
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics")
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms")
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters")
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog")
            ' Nodes 11 and 12 read UserPage and UserOutputs. The second key is read again for the
            ' user outputs tab and for all sixteen output row labels, so its translation must work
            ' both as a heading and as a prefix before a number.
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage")
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")

            ' Tree View Scada Configuration Page
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")
            ' The configuration tree is two levels deep and is indexed as
            ' Nodes(parent).Nodes(child). The children expected per parent are nine under Module,
            ' ten under Generator, five under Mains, twelve under Engine, seven under analog
            ' inputs, six under digital inputs, four under digital outputs, seven under
            ' communication and one under synchronization. A parent with fewer children makes its
            ' lookup throw at that point.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            ' Options appears under Module, Generator and Engine, and Timers under Module,
            ' Generator, Mains and Engine. Those nodes share one translation each and are told
            ' apart on screen only by their parent node.
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            ' The Exercise, Scheduler, RemoteBattery, Time and DataLogging keys are read again for
            ' the matching configuration tab pages. For some of them they are also read for the
            ' group box inside the page, so one entry can label three controls.
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")
            ' This parent node reads the singular key Generator. The monitoring tree node and its
            ' tab read Generators, and the panel button reads Genset. The three places can
            ' therefore show three different words for the same equipment.
            TrVw_MainConfig.Nodes(1).Text = languageDict("Generator")
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict("Display")
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict("Current")
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict("Load")
            ' LoadManagement, child 8 here, is read again for the TbPg_GensCnfgMulLoad tab and for
            ' the GrpBx_Cnfg_Gens_LdShd group box on the Load page. With this key, the Load page's
            ' group box carries the same caption as the multi-load node and tab.
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict("LoadManagement")
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict("ContactorBlock")
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            ' ContactorBlock is used for the generator and mains sub-nodes, for both tabs and for
            ' both group boxes inside them. That is six controls in all from one entry.
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock")
            TrVw_MainConfig.Nodes(3).Text = languageDict("Engine")
            TrVw_MainConfig.Nodes(3).Nodes(0).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(3).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(3).Nodes(2).Text = languageDict("Speed")
            ' MPU, CAN, DNS and GSM are looked up like any other key, so an acronym can be spelled
            ' out or localised in the table without touching this code.
            TrVw_MainConfig.Nodes(3).Nodes(3).Text = languageDict("MPU")
            TrVw_MainConfig.Nodes(3).Nodes(4).Text = languageDict("Battery")
            TrVw_MainConfig.Nodes(3).Nodes(5).Text = languageDict("Charge")
            TrVw_MainConfig.Nodes(3).Nodes(6).Text = languageDict("Crank")
            TrVw_MainConfig.Nodes(3).Nodes(7).Text = languageDict("Fuel")
            TrVw_MainConfig.Nodes(3).Nodes(8).Text = languageDict("Coolant")
            TrVw_MainConfig.Nodes(3).Nodes(9).Text = languageDict("Fans")
            TrVw_MainConfig.Nodes(3).Nodes(10).Text = languageDict("Service")
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict("CAN")
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            ' Sender keys use two-digit numbers, Sender01 to Sender07. Each one is read again for
            ' its TbPg_SndNCnfg tab, which keeps node and tab in step. The seven entries must
            ' exist separately, since nothing here builds the number into the text.
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")
            TrVw_MainConfig.Nodes(4).Nodes(3).Text = languageDict("Sender04")
            TrVw_MainConfig.Nodes(4).Nodes(4).Text = languageDict("Sender05")
            TrVw_MainConfig.Nodes(4).Nodes(5).Text = languageDict("Sender06")
            TrVw_MainConfig.Nodes(4).Nodes(6).Text = languageDict("Sender07")
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            ' The key includes the channel range in parentheses, exactly as written. The table
            ' must contain that literal string, because any change in spelling, spacing or
            ' brackets makes a different key. The monitoring tab pages read these same long keys.
            ' The configuration tab pages further down read shorter ones such as Std.Inputs(01-08)
            ' and Ext.Inputs(13-20).
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("StandartInputs(09-12)")
            ' The input ranges add up to the row labels on the monitoring pages. That is 8 inputs
            ' for 01-08, 4 for 09-12, and 8 each for 13-20, 21-28, 29-36 and 37-44, a total of 44.
            ' This matches Lbl_Input_fnc_1 to Lbl_Input_fnc_44 written further down.
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(13-20)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(21-28)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(29-36)")
            TrVw_MainConfig.Nodes(5).Nodes(5).Text = languageDict("ExtensionInputs(37-44)")
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(01-08)")
            ' The output ranges are 8 for 01-08, then 16 each for 09-24 and 25-40, giving 40
            ' outputs. These match Lbl_Output_fnc_1 to Lbl_Output_fnc_40 on the monitoring pages.
            ' The fourth child, Leds(01-04), adds four indicator lights on top of the 40.
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(09-24)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(25-40)")
            TrVw_MainConfig.Nodes(6).Nodes(3).Text = languageDict("Leds(01-04)")
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            ' The seven communication children (Basic, IPSettings, Email, DNS, GSM, Ethernet and
            ' RS485RS232) each share their key with a configuration tab page of the same name
            ' further down.
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("DNS")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Ethernet")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("RS485RS232")
            TrVw_MainConfig.Nodes(8).Text = languageDict("Synchronization")
            ' The synchronization parent has exactly one child. Its key, NoBrakeTransfer, is also
            ' read for the tab page and its frame group box, which is the last section of this
            ' routine.
            TrVw_MainConfig.Nodes(8).Nodes(0).Text = languageDict("NoBrakeTransfer")

            '------------------------------------------------------------------------------------------------------
            ' Page Scada Main 
            '------------------------------------------------------------------------------------------------------
            TbPg_General.Text = languageDict("General")
            ' Panel Buttons
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant
            ' ToUpperInvariant upper-cases with culture-invariant rules, so the result does not
            ' depend on the PC's regional settings; an entry stored as Genset shows as GENSET on
            ' every machine. The upper-casing happens here, so entries can be stored in normal
            ' case and shared with labels that show them unchanged, such as Lbl_Gnrl_Gens below.
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant
            Lbl_PnlBtn_Man.Text = languageDict("Man").ToUpperInvariant
            ' Run_Big is the only panel caption not passed through ToUpperInvariant. Its letter
            ' case is exactly what the table holds, so that entry must already be written the way
            ' it should appear on the button.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant
            'General / Mains
            Lbl_Gnrl_Mains.Text = languageDict("Mains")
            ' Measurement captions on the General page append a colon to the looked-up text, so
            ' the table entries themselves carry no punctuation. With an entry of VL1-N, the label
            ' reads VL1-N:. The generator block below reads the same keys, so one entry labels
            ' both columns.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") + ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") + ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") + ":"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") + ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") + ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") + ":"
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") + ":"
            ' The four totals read the PTot, QTot, STot and PFTot keys, all with a colon appended.
            ' The Mains page further down shows the same quantities under the full-length headings
            ' ActivePower(P), ReactivePower(Q), ApparentPower(S) and PowerFactor, with a bare
            ' Total label.
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") + ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") + ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") + ":"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") + ":"
            'General / Generators
            Lbl_Gnrl_Gens.Text = languageDict("Genset")
            ' The generator column repeats the fourteen mains captions key for key: six voltages,
            ' three currents, frequency and four totals. The two columns always read identically,
            ' and a change to one entry changes both.
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict("VL1-N") + ":"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict("VL2-N") + ":"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict("VL3-N") + ":"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict("IL1-N") + ":"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict("IL2-N") + ":"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict("IL3-N") + ":"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict("Freq") + ":"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict("PTot") + ":"
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict("QTot") + ":"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict("STot") + ":"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict("PFTot") + ":"
            'General / Engine
            Lbl_Gnrl_Engn.Text = languageDict("Engine")
            ' The engine captions here also get a colon. The Engine page further down reads some
            ' of the same quantities under different keys, EngineTemperature and OilTemperature
            ' instead of EngineTemp and OilTemp, and appends no colon. The two pages can therefore
            ' word the same value differently.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") + ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") + ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") + ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") + ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") + ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") + ":"
            ' RunHours is the caption on the General page only. The Counters page uses
            ' EngineRunHours and the event log column uses EngineHours, so the table needs three
            ' separate entries for the one running-hours figure.
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") + ":"
            'General / Genset
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") + ":"

            'General_Engine
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") + ":"
            ' Three service intervals each get an hours caption and a days caption, which makes
            ' six labels. The short keys used here, such as HrstoEngSrv1 and DaytoEngSrv1, differ
            ' from the longer HoursToEngineService1 and DaysToEngineService1 on the Counters page,
            ' so the General page can use a more compact wording.
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") + ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") + ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") + ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") + ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") + ":"

            'Alarms
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")
            ' Page Scada Mains
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsScd.Text = languageDict("Mains")
            ' Mains / Phase To Neutral Voltages
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            ' Mains / Phase To Phase Voltages
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            ' Mains / Currents
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            ' Mains / Frequency/NeutralCurrent
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            ' The group caption key itself contains a slash, Frequency/NeutralCurrent, so the
            ' table entry must be stored under that exact text. The value label below it uses
            ' Frequency, while the General page uses the shorter Freq, which gives two entries for
            ' the long and short forms.
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")
            ' NeutralCurr. includes its trailing dot as part of the key. A table entry named
            ' without the dot would not be found.
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            ' Mains / Active Power
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")
            ' The Total key is read under active, reactive and apparent power and under power
            ' factor. That is four labels on this page and four on the generator page, so eight
            ' captions share one entry.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")
            ' Mains / Reactive Power
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")
            ' Mains / Apparent Power
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")
            ' On this page, captions are plain lookups with no colon and no case change. The same
            ' entry can appear with a colon on the General page and without one here.
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")
            ' Mains / Power Factor
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")
            ' Page Scada Generators
            '------------------------------------------------------------------------------------------------------
            TbPg_GenScd.Text = languageDict("Generators")
            ' Generators / Phase To Neutral Voltages
            Lbl_Gen_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            ' Generators / Phase To Phase Voltages
            Lbl_Gen_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            ' Generators / Currents
            Lbl_Gen_Cap_Cur.Text = languageDict("Currents")
            ' Generators / Frequency/NeutralCurrent
            Lbl_Gen_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            ' The generator page mirrors the mains page with the same keys in the same order. Any
            ' key added to one page usually needs its twin on the other to keep the pages alike.
            Lbl_Gen_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Gen_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            ' Generators / Active Power
            Lbl_Gen_Cap_P.Text = languageDict("ActivePower(P)")
            Lbl_Gen_Nm_kW_Tot.Text = languageDict("Total")
            ' Generators / Reactive Power
            Lbl_Gen_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict("Total")
            ' Generators / Apparent Power
            Lbl_Gen_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict("Total")
            ' Generators / Power Factor
            Lbl_Gen_Cap_Pf.Text = languageDict("PowerFactor")
            ' The last Total on the generator page completes the eight uses of that key.
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict("Total")
            ' Page Scada Engine
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineScd.Text = languageDict("Engine")
            ' Engine page captions are written without a colon, so BatteryVoltage shows exactly as
            ' stored. On the General page the same key is followed by a colon.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")
            ' CanopyTemperature is read here and again for the event log grid column. Both places
            ' follow the same entry.
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")
            ' Page Scada Digital INs
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINScd.Text = languageDict("DigitalInputs")
            ' Page Scada Std.Inputs(01-08)
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            ' Each input table has three column headers held in numbered LabelNN controls. The six
            ' input pages read the same InputNumber, FunctionName and State keys, so eighteen
            ' header labels share three entries.
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")
            ' Whatever text these row labels held is replaced with the generic DigitalInput entry.
            ' Each row therefore shows that generic caption after every run, until something else
            ' writes it.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")
            ' Page Scada Std.Inputs(09-12)
            TabPage2.Text = languageDict("StandartInputs(09-12)")
            ' The second input page has only four rows, inputs 9 to 12, to match the 09-12 range
            ' in its tab key.
            Label227.Text = languageDict("InputNumber")
            Label226.Text = languageDict("FunctionName")
            Label225.Text = languageDict("State")
            Lbl_Input_fnc_9.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_10.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_11.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_12.Text = languageDict("DigitalInput")
            ' Page Scada Ext.Inputs(13-20)
            TabPage3.Text = languageDict("ExtensionInputs(13-20)")
            ' Pages three to six each cover eight extension inputs. The header labels and row
            ' labels repeat the same three header keys and the DigitalInput key as the first page.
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
            ' Page Scada Ext.Inputs(21-28)
            TabPage4.Text = languageDict("ExtensionInputs(21-28)")
            ' Inputs 21 to 28. Rows are addressed by their own control names, not by a loop, so
            ' each row label must exist on the form under exactly these names.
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
            ' Page Scada Ext.Inputs(29-36)
            TabPage5.Text = languageDict("ExtensionInputs(29-36)")
            ' Inputs 29 to 36 follow the same pattern, with three headers and eight generic row
            ' captions.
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
            ' Page Scada Ext.Inputs(37-44)
            TabPage6.Text = languageDict("ExtensionInputs(37-44)")
            ' Inputs 37 to 44 are the last page and bring the running total to the 44 inputs named
            ' in the tree.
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
            ' Page Scada Digital OUTs
            '------------------------------------------------------------------------------------------------------
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")
            ' Page Scada Std.Outputs(01-08)
            TabPage7.Text = languageDict("StandartOutputs(01-08)")
            ' The output tables use OutputNumber in place of InputNumber but reuse FunctionName
            ' and State, so those two entries serve both input and output pages.
            Label347.Text = languageDict("OutputNumber")
            Label346.Text = languageDict("FunctionName")
            Label345.Text = languageDict("State")
            ' Output row labels are reset to the generic DigitalOutput entry, in the same way as
            ' the input rows above.
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_5.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_6.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_7.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_8.Text = languageDict("DigitalOutput")
            ' Page Scada Ext.Outputs(09-24)
            TabPage8.Text = languageDict("StandartOutputs(09-24)")
            ' TabPage8 reads StandartOutputs(09-24), while the monitoring tree node for the same
            ' range reads ExtensionOutputs(09-24). The tab and the node therefore come from
            ' separate table entries.
            Label374.Text = languageDict("OutputNumber")
            Label373.Text = languageDict("FunctionName")
            Label372.Text = languageDict("State")
            ' This page carries sixteen rows, outputs 9 to 24, each set to DigitalOutput.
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
            ' Page Scada Ext.Outputs(25-40)
            TabPage9.Text = languageDict("StandartOutputs(25-40)")
            ' TabPage9 reads StandartOutputs(25-40) and its sixteen rows cover outputs 25 to 40,
            ' which brings the total to 40.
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
            ' Page Scada Analog INs
            '------------------------------------------------------------------------------------------------------
            TbPg_AnINScd.Text = languageDict("AnalogInputs")
            ' The analog page has two Value column headers and eight function rows, IN1 to IN8.
            ' Each row is reset to the InputFunction entry, which is also the column caption on
            ' every digital input configuration page.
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
            ' Page Scada Harmonics
            '------------------------------------------------------------------------------------------------------
            TbPg_HarmScd.Text = languageDict("Harmonics")
            ' Chart texts are addressed as Titles(0) and ChartAreas(0). Each chart must have at
            ' least one title and one chart area, or the index throws and the rest of the routine
            ' is skipped. Only the X-axis titles are translated here; the Y axes keep whatever
            ' title they already had.
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            THDChart.Titles(0).Text = languageDict("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")
            ' The scope chart's X axis reads the millisecond key in lower case. The unit text, and
            ' not only the title, therefore comes from the table.
            ScopeChart.Titles(0).Text = languageDict("ScopeMeter")
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")
            ' Page Scada Alarms
            '------------------------------------------------------------------------------------------------------
            TbPg_AlarmScd.Text = languageDict("Alarms")
            ' Caption
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            ' The three alarm level captions, ShutDown, LoadDump and Warning, are the same keys
            ' used for the event log checkboxes and for the items of several action and alarm
            ' level combos. One entry per level keeps all those places consistent.
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")
            ' Page Scada Counters
            '------------------------------------------------------------------------------------------------------
            TbPg_CntrsScd.Text = languageDict("Counters")
            ' Caption
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            ' Counters is read both for the tab and for the column header, and for the engine fuel
            ' Counters group further down. No caches the table's word for a row number and is
            ' reused for the user page.
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")
            Lbl_Cntrs_GensRun_Str.Text = languageDict("GeneratorRuns")
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict("GeneratorCranks")
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict("GeneratorOnLoad")
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours")
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict("GeneratorTotalActivePower")
            ' Some keys contain spaces-free text with parentheses, such as
            ' GeneratorTotalReactivePower(Inductive). They must be present in the table exactly as
            ' written, brackets included.
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict("GeneratorTotalReactivePower(Inductive)")
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict("GeneratorTotalReactivePower(Capacitive)")
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict("HoursToEngineService1")
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict("DaysToEngineService1")
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict("HoursToEngineService2")
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict("DaysToEngineService2")
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict("HoursToEngineService3")
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict("DaysToEngineService3")
            ' The mains energy keys mix case as MainsTotalKWh and MainsTotalKVArh(Ind). Any lookup
            ' in the table must match that exact casing, unless the table itself compares keys
            ' case-insensitively.
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh")
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)")
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)")
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict("ExportedKWh")
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict("FuelFillingCnt")
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict("FuelConsumption")
            ' Button
            Btn_Rst_GenRun.Text = languageDict("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset")
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset")
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset")
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh")
            ' The abbreviated keys include dots and brackets, as in SetM.Tot.KVArh(Ind) and
            ' SetExp.KWh. A table entry has to reproduce every dot to be found.
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")
            ' AllCountersReset is the last counter button. It is a distinct key from CounterReset,
            ' so the bulk action can be worded differently from the per-row resets.
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")

            ' Page Scada Events
            '------------------------------------------------------------------------------------------------------
            TbPg_EvntLogScd.Text = languageDict("EventLog")
            ' Button 
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            ' The event log buttons reuse ReadFromDevice and WriteToFile from the left-hand file
            ' buttons, so the same entry labels both pairs.
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")
            ' Cell
            DtGrdVw_Event.Columns(0).HeaderText = languageDict("EventNo")
            DtGrdVw_Event.Columns(1).HeaderText = languageDict("Event")
            DtGrdVw_Event.Columns(2).HeaderText = languageDict("Date-Time")
            DtGrdVw_Event.Columns(3).HeaderText = languageDict("Mode")
            DtGrdVw_Event.Columns(4).HeaderText = languageDict("State")
            DtGrdVw_Event.Columns(5).HeaderText = languageDict("MainsVoltage")
            ' Several column keys end with a dot, such as MainsFreq., GensetFreq. and
            ' GensetTot.Pf. The dot is part of the key and must appear in the table entry.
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
            ' AmbientTemperature and AmbientAirTemperature, at index 23, are separate keys. The
            ' two columns can therefore carry distinct captions.
            DtGrdVw_Event.Columns(17).HeaderText = languageDict("AmbientTemperature")
            DtGrdVw_Event.Columns(18).HeaderText = languageDict("EngineSpeed")
            DtGrdVw_Event.Columns(19).HeaderText = languageDict("BatteryVoltage")
            DtGrdVw_Event.Columns(20).HeaderText = languageDict("ChargeVoltage")
            DtGrdVw_Event.Columns(21).HeaderText = languageDict("EngineHours")
            DtGrdVw_Event.Columns(22).HeaderText = languageDict("AirFilterDiff.Pressure")
            DtGrdVw_Event.Columns(23).HeaderText = languageDict("AmbientAirTemperature")
            DtGrdVw_Event.Columns(24).HeaderText = languageDict("ExhaustGasTemperature")
            ' The last two columns read the Spn and Fmi keys. These are separate from the
            ' J1939SPNMask and J1939FMIMask keys on the CAN page, so each place is translated on
            ' its own.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")
            ' Page Scada UserPg
            '------------------------------------------------------------------------------------------------------
            TbPg_UsrPgScd.Text = languageDict("UserPage")
            ' The user page headers reuse No and Value from the Counters page, and add Parameters.
            Lbl_UsrPg_Cap_No.Text = languageDict("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")
            ' The user outputs tab reads UserOutputs, the same key as monitoring tree node 12, so
            ' tab and node stay identical.
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")

            ' Label76 and Label77 are the two column headers of the user output table. They read
            ' OutputName and Control, which are keys not used anywhere else in this routine.
            Label76.Text = languageDict("OutputName")
            Label77.Text = languageDict("Control")
            ' Each row label is the UserOutputs entry followed by a space and its row number,
            ' joined with & so the number is added as text. With an entry of User Output, the
            ' thirteenth label reads User Output 13. The number is fixed in code, so only the word
            ' before it is translated.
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
            ' The sixteenth row ends the set. Row numbers run 1 to 16 with no leading zero, unlike
            ' the two-digit ranges used in the input and output keys.
            lbl_UserOutputs_16.Text = languageDict("UserOutputs") & " 16"

            ' All sixteen toggle buttons share the ON/OFF entry. The slash is part of the key.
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
            ' The last toggle button completes the user output page. Nothing in this section
            ' depends on the state of the buttons, only on their captions.
            Btn_UserOutputs_16.Text = languageDict("ON/OFF")
            ' Page Config / Module / Functionality
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgFnct.Text = languageDict("Functionality")
            ' DeviceFunction titles the group, while Functionality labels both the tab, the tree
            ' node and the field inside it, so one entry appears three times on the same screen.
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")
            ' The CT location radio buttons read Genset and Load. Genset is the same entry the
            ' panel button upper-cases, and Load is the generator tree child and tab, so those
            ' words must suit a radio button too.
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")
            ' CTSeconder is looked up under that exact spelling; the table must use the same key
            ' for the checkbox to change.
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")
            ' Page Config / Module / Screen
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgScr.Text = languageDict("Screen")
            ' The Screen key is read for the tree node, the tab and two group boxes on the tab,
            ' which makes four controls in all.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")
            ' Unit labels such as sec, min and hour are looked up like captions, so time units
            ' appear in the chosen language rather than being fixed in the designer.
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")
            ' This unit label is written again in the engine timers section further down with the
            ' sec key. Because that later write runs afterwards, sec is the text left showing once
            ' the routine completes.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")
            ' Combo items are replaced by position with Items(i) = ..., not cleared and re-added.
            ' The item count and order therefore stay as designed, and repeated calls do not grow
            ' the list. This combo must already hold at least five items, since index 4 on a
            ' shorter list throws.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")
            ' The language combo's two entries also come from the table. Its first item is always
            ' read from the English key, so it can show another word if the loaded table maps
            ' English differently.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")
            ' The RTC group and its Coefficient label close the Screen page.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")
            ' Page Config / Module / Options
            TbPg_DevCnfgOpt.Text = languageDict("Options")
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ' EnableUnitNotTestedWrn. and EnableAutoNotReadyWrn. end with a dot that belongs to
            ' the key.
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")
            ' The twelve event checkboxes reuse ShutDown, LoadDump and Warning from the alarm
            ' captions, and add nine keys of their own. The three alarm-level boxes therefore
            ' always match the alarm page wording.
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
            ' Page Config / Module / Timers
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgTmr.Text = languageDict("Timers")
            ' This is the start of the module timers. The four timer captions each have a unit
            ' label beside them, and those read sec or min per timer, not one shared unit.
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict("AlarmTimers")
            ' InternittentAlarmRelay is looked up with exactly this spelling; the table key has to
            ' be written the same way for the checkbox to change.
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict("InternittentAlarmRelay")
            Lbl_Cnfg_FltHldOf.Text = languageDict("FaultHoldOff")
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict("sec")
            Lbl_Cnfg_AlrmRly.Text = languageDict("AlarmRelay")
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_FlshRlyOn.Text = languageDict("FlashingRelayOn")
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict("min")
            Lbl_Cnfg_FlshRlyOff.Text = languageDict("FlashingRelayOff")
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict("min")
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual")
            ' Ten spaces are appended after the translated text, so they become part of the
            ' checkbox's Text on every run. Because the string is rebuilt from a fresh lookup each
            ' time, the spaces do not pile up when the routine runs again.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") + "          "
            ' Page Config / Module / Exercise
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgExc.Text = languageDict("Exercise")
            ' The Exercise page's group box reads the generic Settings key, and the checkboxes
            ' read Enabled and OnLoad. Enabled is a different entry from Enable.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")
            ' The period combo must hold two items, Weekly at 0 and Monthly at 1.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")
            ' Seven week selectors, one per exercise slot, each get the same four entries, 1.Week
            ' to 4.Week. That makes 28 item writes sharing four keys, and the dot after the digit
            ' is part of each key.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict("4.Week")
            CmbBx_Cnfg_MdExrWk2.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk2.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk2.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk2.Items(3) = languageDict("4.Week")
            ' Each week combo must already hold four items. Items(3) on a shorter list throws and
            ' leaves every later section untranslated.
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
            ' Seven day selectors each receive the seven weekday names at indexes 0 to 6, with
            ' Monday first. That makes 49 writes sharing seven keys, and the scheduler row labels
            ' below read the same weekday keys.
            CmbBx_Cnfg_MdExrDay1.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay1.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay1.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay1.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay1.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay1.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay1.Items(6) = languageDict("Sunday")
            CmbBx_Cnfg_MdExrDay2.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay2.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay2.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay2.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay2.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay2.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay2.Items(6) = languageDict("Sunday")
            ' The third day selector follows the same Monday-first order. An item's position, not
            ' its text, stays fixed across languages.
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
            ' Day selectors 5 to 7 repeat the pattern. Only the text of each item changes, never
            ' the count or order.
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
            ' The seventh day selector completes the set. Every CmbBx_Cnfg_MdExrDayN must already
            ' hold at least seven items, otherwise Items(6) throws and all later sections keep
            ' their old text.
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")
            ' Page Config / Module / Scheduler
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")
            ' The weekly scheduler reuses the weekday keys from the exercise combos for its seven
            ' row labels.
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule")
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday")
            ' Each weekday row has a pair of buttons reading AllAuto and AllOff. That gives
            ' fourteen buttons sharing two keys.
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
            ' Page Config /Module/ Remote Battery
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery")
            ' RemoteBattery labels the tree node, the tab and the group box. Label18 inside it
            ' reads the separate ChargeTmr key.
            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery")
            Label18.Text = languageDict("ChargeTmr")
            ' Page Config / Module / Time
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgTime.Text = languageDict("Time")
            ' The time page's radio buttons read PCTime and UserTime, and the button reads the
            ' generic Set key.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")
            ' The group title joins two entries with a single space, Local then Time; with entries
            ' Local and Time it reads Local Time. The word order is fixed here, so a language that
            ' puts these words the other way round cannot be handled by the table alone.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") & " " & languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            ' The time zone unit reads hour, the same key as the service hour units on the Engine
            ' Service page.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")
            ' Page Config / Module / DataLogging
            '------------------------------------------------------------------------------------------------------
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")
            ' DataLogging labels the tree node, the tab and the group box, and the Period entry is
            ' shared with the exercise page.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")
            ' Page Config / Generators / Connection Type
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgCnt.Text = languageDict("Topology")
            ' The generator connection type combo must hold eight items, indexes 0 to 7.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            ' The eight connection type keys are written in the same order for the mains combo
            ' further down. An index therefore names the same wiring on both combos, whatever the
            ' language.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            ' Page Config / Generators / Generator Options
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgOpt.Text = languageDict("Options")
            ' Primary, secondary and tertiary groups each carry two NominalVoltage labels, one
            ' beside the VPh-N unit and one beside the phase-to-phase field. That is six reads of
            ' one entry.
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
            ' GroupBox1 and Label207 to Label229 hold the tertiary values. They are read in the
            ' same order as the two named groups above.
            GroupBox1.Text = languageDict("TertiaryValues")
            Label229.Text = languageDict("NominalVoltage")
            Label224.Text = languageDict("VPh-N")
            Label207.Text = languageDict("NominalVoltage")
            Label223.Text = languageDict("NominalFrequency")
            Label222.Text = languageDict("Hz")
            ' The voltage transformer and hysteresis groups read Ratio, Voltage and VPh-N. VPh-N
            ' is the unit key repeated across the generator pages.
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")
            ' Page Config / Generators / Generator Display
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgDsp.Text = languageDict("Display")
            ' DisplayedValues is read twice, for the group and for one column caption.
            ' Param.Values and VoltageXFMRRatio head the other columns.
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues")
            ' The numbered keys NominalVoltage-1, -2 and -3 differ from the plain NominalVoltage
            ' on the Options page, so the display table can number the three sets.
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N")
            Label116.Text = languageDict("NominalVoltage-3")
            Label115.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")
            ' CrunkCuttingVoltage is looked up exactly as written; the table must use the same
            ' key.
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")
            ' Page Config / Generators / Generator Timers
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgTmr.Text = languageDict("Timers")
            ' There are five generator timers, each paired with a sec unit label. Timers is also
            ' read for the group title, the tab and the tree node.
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
            ' The two delays use different units: LoadAdd takes sec and LoadAdd-Substract takes
            ' min. The unit key is chosen per label.
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays")
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract")
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min")
            ' Page Config / Generators / Generator Voltage
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")
            ' The limit grid has four caption rows (low shutdown, low warning, high warning, high
            ' shutdown), written once with named labels and once with numbered ones. The same four
            ' keys are read eight times.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")
            Label201.Text = languageDict("LowVoltageShutdown")
            Label204.Text = languageDict("LowVoltageWarning")
            Label203.Text = languageDict("HighVoltageWarning")
            Label202.Text = languageDict("HighVoltageShutdown")
            ' Six unit labels cover the three voltage sets, phase-to-neutral and phase-to-phase
            ' for each, read from V1Ph-N through V3Ph-Ph.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")
            Label177.Text = languageDict("V2Ph-N")
            Label142.Text = languageDict("V2Ph-Ph")
            Label88.Text = languageDict("V3Ph-N")
            Label86.Text = languageDict("V3Ph-Ph")
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")
            ' The unbalance action combo holds four items: None at 0, ShutDown at 1, LoadDump at 2
            ' and Warning at 3. The current unbalance combo and the three service alarm combos use
            ' the same order.
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")
            ' Page Config / Generators / Generator Frequency
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")
            ' The frequency limits reuse the four-level pattern. The units Hz-1, Hz-2 and Hz-3 are
            ' separate keys, one per nominal set.
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")
            Label232.Text = languageDict("Hz-2")
            Label238.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")
            ' Page Config / Generators / Generator Current
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgCur.Text = languageDict("Current")
            ' The CT group reads Primary and Secondary. The current limit group has three
            ' over-current captions, one per nominal set, plus the IDMT multiplier.
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")
            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")
            Label89.Text = languageDict("OverCurrent3")
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")
            ' This combo holds only two items, with ShutDown at index 0 and LoadDump at index 1.
            ' In the unbalance combos the same ShutDown text sits at index 1, so an index does not
            ' mean the same level across combos.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")
            ' Page Config / Generators / Generator Load
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgLoad.Text = languageDict("Load")
            ' The reverse power group reads Warning and LoadDump as limit captions, then the Timer
            ' key with a sec unit. Timer is reused across many fail groups.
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
            ' The load management group has two limits and two delays. As with the delay captions
            ' on the timers page, the first delay uses sec and the second uses min.
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")
            ' Page Config / Generators / Generator Multiload
            '------------------------------------------------------------------------------------------------------
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")
            ' The multi-load captions read four timing keys, each followed by a sec unit label.
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict("MultiLoadManagement")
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
            ' Page Config / Generators / Generator Circuit Braker
            '------------------------------------------------------------------------------------------------------
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")

            ' The generator contactor block has three groups: the contactor timer, the options
            ' with the GCB auxiliary alarm level and fail timer, and the circuit breaker pulse and
            ' under-voltage timers.
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")
            GroupBox3.Text = languageDict("Options")
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")
            ' This alarm level combo has two items, LoadDump at 0 and Warning at 1. LoadDump sits
            ' at index 2 in the unbalance combos, so positions are not shared across combo types.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning")
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")

            ' The three circuit breaker timers each have a sec unit label. CircuitBraker is read
            ' here and for the mains page's GroupBox5.
            GroupBox4.Text = languageDict("CircuitBraker")
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")
            ' Page Config / Mains / Connection Type
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsCnfgCnt.Text = languageDict("Topology")
            ' The mains connection combo takes the same eight keys as the generator one, in the
            ' same order.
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
            ' Page Config / Mains / Timers
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsCnfgTmr.Text = languageDict("Timers")
            ' The mains timers have two captions with sec units, VoltageFail and FrequencyFail.
            ' These keys also title the generator and mains fail groups.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")
            ' Page Config / Mains / Voltage
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")
            ' The mains voltage limits read LowVoltage, HighVoltage and InstMainsDrpOut for the
            ' named labels, then LowVoltage, HighVoltage and the shorter DropOut for the numbered
            ' ones. That gives two wordings for the drop-out row.
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")
            Label191.Text = languageDict("LowVoltage")
            Label189.Text = languageDict("HighVoltage")
            Label190.Text = languageDict("DropOut")
            ' These are the same six voltage unit keys as on the generator page, V1 to V3 in
            ' phase-to-neutral and phase-to-phase forms.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph")
            Label211.Text = languageDict("V2Ph-N")
            Label209.Text = languageDict("V2Ph-Ph")
            Label219.Text = languageDict("V3Ph-N")
            Label218.Text = languageDict("V3Ph-Ph")
            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec")
            ' Page Config / Mains / Frequency
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")
            ' The mains frequency page reads two limits and three Hz unit keys, plus the fail
            ' timer with sec.
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")
            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")
            ' Page Config / Mains / ContactorBlock
            '------------------------------------------------------------------------------------------------------
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")
            ' The mains contactor block mirrors the generator one with numbered labels, Label233
            ' to Label247. Its option caption reads MCBAuxiliaryAlarmLevel where the generator
            ' page reads GCBAuxiliaryAlarmLevel.
            GroupBox2.Text = languageDict("ContactorBlock")
            Label247.Text = languageDict("ContactorTimer")
            Label246.Text = languageDict("sec")
            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options")
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel")
            ' The mains auxiliary alarm combo uses the same two-item order as the generator one,
            ' LoadDump then Warning.
            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict("Warning")
            Label241.Text = languageDict("ContactorFailTmr")
            Label233.Text = languageDict("sec")

            ' GroupBox5 repeats the circuit breaker pulse and under-voltage captions, each
            ' followed by its sec unit label.
            GroupBox5.Text = languageDict("CircuitBraker")
            Label245.Text = languageDict("CBClsPls")
            Label240.Text = languageDict("sec")
            Label244.Text = languageDict("CBOpnPls")
            Label237.Text = languageDict("sec")
            Label243.Text = languageDict("UnderVoltTmr")
            Label236.Text = languageDict("sec")

            ' Page Config / Engine / Engine Options
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            ' The engine speed group reads NomRPM1 to NomRPM3, each with an Rpm unit label. The
            ' third pair uses numbered labels.
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed")
            Lbl_Cnfg_Rpm1.Text = languageDict("NomRPM1")
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_Rpm2.Text = languageDict("NomRPM2")
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict("Rpm")
            Label121.Text = languageDict("NomRPM3")
            Label110.Text = languageDict("Rpm")

            ' The heating group reads Temperature, and the heating method radio buttons read Timer
            ' and TimerAndTemperature. Timer is the same entry used as a caption in the fail
            ' groups.
            GrpBx_Cnfg_Eng_Heat.Text = languageDict("Heating")
            Lbl_Cnfg_HtTemp.Text = languageDict("Temperature")
            GrpBx_Cnfg_Eng_Strts.Text = languageDict("Starts")
            Lbl_Cnfg_StrtNum.Text = languageDict("Number")
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict("HeatingMethod")
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")
            ' Page Config / Engine / Engine Timers
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgTmr.Text = languageDict("Timers")
            ' There are seventeen engine timer captions, followed by seventeen unit labels in the
            ' same order. Every unit is sec except the engine start delay, which reads min.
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
            ' This write sets the battery voltage fail unit to sec. It runs after the min written
            ' on the Screen page, so sec is the value left showing.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")
            ' Only the engine start delay uses min among the engine timer units.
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
            ' Page Config / Engine / Engine Speed
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgSpd.Text = languageDict("Speed")
            ' The speed page reads four short limit captions, then four long forms such as
            ' ShutdownLowLimits for the numbered labels. The units are Rpm-1 to Rpm-3.
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm")
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")
            Label188.Text = languageDict("ShutdownLowLimits")
            Label187.Text = languageDict("WarningLowLimits")
            Label180.Text = languageDict("WarningHighLimits")
            Label122.Text = languageDict("ShutdownHighLimits")
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")

            ' The speed fail, over-speed and RPM measurement groups follow. The measurement group
            ' reads FromFrequency and AlternatorPolePair.
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail")
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")

            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")
            ' Page Config / Engine / Engine MPU
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgMpu.Text = languageDict("MPU")
            ' The MPU group reads three loss-of-signal keys and CrankTeethCount. The delay unit is
            ' sec.
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")
            ' Page Config / Engine / Engine Battery
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgBat.Text = languageDict("Battery")
            ' The battery page reads four voltage limit captions, each with a Vdc unit label, then
            ' the voltage fail timer, then the charge run group with Vdc and min units.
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
            ' The Battery key titles both the tab and this group box, as well as the tree node.
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")
            ' Page Config / Engine / Engine Charge
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgChrg.Text = languageDict("Charge")
            ' The charge page reads an input-connected checkbox and two low-voltage limits with
            ' Vdc units, then a fail group with Timer and sec.
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")
            ' Page Config / Engine / Engine Crank
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")
            ' The crank cut group lists four cut criteria (Voltage, Frequency, Speed and
            ' ChargeVoltage), three of them with unit labels: Hz, Rpm and Vdc.
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut")
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed")
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc")
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank")
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec")
            ' The crank cut with oil pressure group reads Enable for its checkbox and Delay with a
            ' sec unit. The oil pump group after it reads StopPressure.
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")
            ' Page Config / Engine / Engine Fuel
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")
            ' The fuel page reads the pump limits, then the tank capacity with the Lts unit, then
            ' hourly consumption, then the counter options.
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
            ' The fuel volume unit combo holds Liter at 0 and Gallon at 1.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")
            Lbl_FuelCntType.Text = languageDict("FuelCntType")
            ' The fuel counter type combo holds Filling at 0 and Consumption at 1. Consumption
            ' also titles the group box above it.
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")
            ' Page Config / Engine / Engine Coolant
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgCool.Text = languageDict("Coolant")
            ' The cooler and heater groups each read Turn-On and Turn-Off. The fan overrun group
            ' reads Timer with sec.
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")
            ' Page Config / Engine / Engine Fan
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgFan.Text = languageDict("Fans")
            ' The canopy and ambient fan groups reuse Turn-On and Turn-Off, which makes eight
            ' reads of those two keys on the coolant and fan pages together.
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")
            ' Page Config / Engine / Engine Service
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")
            ' The three service groups are identical in shape: hours and months captions, units,
            ' an alarm level combo and a reset checkbox.
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1")
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month")
            ' Each service alarm combo holds None, ShutDown, LoadDump and Warning at indexes 0 to
            ' 3, the same order as the unbalance combos.
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict("None")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict("Warning")
            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict("RstSrv1")
            ' Service 2 repeats the layout with its own reset key, RstSrv2.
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
            ' Service 3 completes the three groups. The MaintenanceDoneWarn checkbox under Options
            ' follows.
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
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")
            ' Page Config / Engine / Engine CAN
            '------------------------------------------------------------------------------------------------------
            TbPg_EngineCnfgCan.Text = languageDict("CAN")
            ' The J1939 group reads Enable, the engine brand and ECU type captions, the ECM speed
            ' check, the SPN and FMI masks and the speed toggle.
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939")
            ChckBx_CanEnb_J1939.Text = languageDict("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType")
            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck")
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle")
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939")
            ' The J1939 speed group has the same J1939 title as the group above. Both titles read
            ' one entry.
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly")
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")
            ' The high air inlet and low coolant level groups each have Warning and ShutDown
            ' captions and a two-item alarm type combo, with ShutDown at 0 and LoadDump at 1.
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 01
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            ' Each of the seven sender pages sets nineteen texts: the tab, five type controls,
            ' four alarm controls, four string controls and five level controls. That makes 133
            ' writes sharing about twenty keys.
            GrpBx_Typ_Snd1.Text = languageDict("Type")
            Lbl_SndTyp_Snd1.Text = languageDict("Sender")
            Lbl_InpTyp_Snd1.Text = languageDict("Input")
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd1.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd1.Text = languageDict("Alarm")
            ' Type is read for the group title and again for the alarm type label inside the Alarm
            ' group, so the two controls show the same word.
            Lbl_AlrmTyp_Snd1.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd1.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd1.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd1.Text = languageDict("String")
            Lbl_StrName_Snd1.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd1.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd1.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd1.Text = languageDict("Alarm-WarningLevel")
            ' The four enable checkboxes read LowAlarmEnable, LowWarningEnable, HighWarningEnable
            ' and HighAlarmEnable. The same keys are read on every sender page.
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd1.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd1.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict("HighAlarmEnable")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 02
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd2Cnfg.Text = languageDict("Sender02")
            ' Sender 2 repeats sender 1 control for control, differing only in the _Snd2 suffix
            ' and the Sender02 tab key.
            GrpBx_Typ_Snd2.Text = languageDict("Type")
            Lbl_SndTyp_Snd2.Text = languageDict("Sender")
            Lbl_InpTyp_Snd2.Text = languageDict("Input")
            Lbl_GrpEdit_Snd2.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd2.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd2.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd2.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd2.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd2.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd2.Text = languageDict("String")
            Lbl_StrName_Snd2.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd2.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd2.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd2.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd2.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd2.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict("HighAlarmEnable")
            '-----------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 03
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd3Cnfg.Text = languageDict("Sender03")
            ' Sender 3 has the same nineteen assignments with the _Snd3 suffix.
            GrpBx_Typ_Snd3.Text = languageDict("Type")
            Lbl_SndTyp_Snd3.Text = languageDict("Sender")
            Lbl_InpTyp_Snd3.Text = languageDict("Input")
            Lbl_GrpEdit_Snd3.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd3.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd3.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd3.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd3.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd3.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd3.Text = languageDict("String")
            Lbl_StrName_Snd3.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd3.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd3.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd3.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd3.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd3.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict("HighAlarmEnable")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 04
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd4Cnfg.Text = languageDict("Sender04")
            ' Sender 4 has the same layout with the _Snd4 suffix.
            GrpBx_Typ_Snd4.Text = languageDict("Type")
            Lbl_SndTyp_Snd4.Text = languageDict("Sender")
            Lbl_InpTyp_Snd4.Text = languageDict("Input")
            Lbl_GrpEdit_Snd4.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd4.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd4.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd4.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd4.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd4.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd4.Text = languageDict("String")
            Lbl_StrName_Snd4.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd4.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd4.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd4.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd4.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd4.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd4.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd4.Text = languageDict("HighAlarmEnable")
            '-----------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 05
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd5Cnfg.Text = languageDict("Sender05")
            ' Sender 5 has the same layout with the _Snd5 suffix.
            GrpBx_Typ_Snd5.Text = languageDict("Type")
            Lbl_SndTyp_Snd5.Text = languageDict("Sender")
            Lbl_InpTyp_Snd5.Text = languageDict("Input")
            Lbl_GrpEdit_Snd5.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd5.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd5.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd5.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd5.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd5.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd5.Text = languageDict("String")
            Lbl_StrName_Snd5.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd5.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd5.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd5.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd5.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd5.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd5.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd5.Text = languageDict("HighAlarmEnable")
            '-----------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 06
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd6Cnfg.Text = languageDict("Sender06")
            ' Sender 6 has the same layout with the _Snd6 suffix.
            GrpBx_Typ_Snd6.Text = languageDict("Type")
            Lbl_SndTyp_Snd6.Text = languageDict("Sender")
            Lbl_InpTyp_Snd6.Text = languageDict("Input")
            Lbl_GrpEdit_Snd6.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd6.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd6.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd6.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd6.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd6.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd6.Text = languageDict("String")
            Lbl_StrName_Snd6.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd6.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd6.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd6.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd6.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd6.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd6.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd6.Text = languageDict("HighAlarmEnable")
            '-----------------------------------------------------------------------------------------------------
            ' Page Config / Analog INs / Sender 07
            '------------------------------------------------------------------------------------------------------
            TbPg_Snd7Cnfg.Text = languageDict("Sender07")
            ' Sender 7 is the last sender page, matching the seventh child under the analog inputs
            ' tree node.
            GrpBx_Typ_Snd7.Text = languageDict("Type")
            Lbl_SndTyp_Snd7.Text = languageDict("Sender")
            Lbl_InpTyp_Snd7.Text = languageDict("Input")
            Lbl_GrpEdit_Snd7.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd7.Text = languageDict("Edit")
            '----------------
            GrpBx_Alrm_Snd7.Text = languageDict("Alarm")
            Lbl_AlrmTyp_Snd7.Text = languageDict("Type")
            Lbl_AlrmHndl_Snd7.Text = languageDict("Handling")
            Lbl_OpnSndAlrm_Snd7.Text = languageDict("OpenSender")
            '----------------
            GrpBx_Str_Snd7.Text = languageDict("String")
            Lbl_StrName_Snd7.Text = languageDict("SenderName")
            Lbl_StrLoAlrm_Snd7.Text = languageDict("LowAlarm")
            Lbl_StrHiAlrm_Snd7.Text = languageDict("HighAlarm")
            '----------------
            GrpBx_AlrmLvl_Snd7.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd7.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd7.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd7.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd7.Text = languageDict("HighAlarmEnable")
            '-----------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Standart Inputs(01-08)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' The standard input configuration pages have nine column captions, including Switch.
            ' The extension pages further down have eight, without Switch.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Standart Inputs(09-12)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINStd2Cnfg.Text = languageDict("Std.Inputs(09-12)")
            ' The second standard page has the same nine captions. Its tab reads
            ' Std.Inputs(09-12).
            Lbl_DigINStd2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd2Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd2Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Extension Inputs(13-20)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINExt1Cnfg.Text = languageDict("Ext.Inputs(13-20)")
            ' The first extension page has eight captions, without the Switch column. Its tab
            ' reads Ext.Inputs(13-20).
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Extension Inputs(21-28)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINExt2Cnfg.Text = languageDict("Ext.Inputs(21-28)")
            ' The second extension page has the same eight captions for inputs 21 to 28.
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Extension Inputs(29-36)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINExt3Cnfg.Text = languageDict("Ext.Inputs(29-36)")
            ' The third extension page has the same eight captions for inputs 29 to 36.
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital INs / Extension Inputs(37-44)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigINExt4Cnfg.Text = languageDict("Ext.Inputs(37-44)")
            ' The fourth extension page has the same eight captions for inputs 37 to 44.
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital OUTs / Standart Outputs(01-08)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigOUTStdCnfg.Text = languageDict("Std.Outputs(01-08)")
            ' The output configuration pages read only two captions per column pair, Output and
            ' OutputFunction.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital OUTs / Extension Outputs(09-24)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(09-24)")
            ' Both extension output pages have two column pairs, No1/Fnc1 and No2/Fnc2, which
            ' makes four caption writes per page.
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital OUTs / Extension Outputs(25-40)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(25-40)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            '------------------------------------------------------------------------------------------------------------------
            ' Page Config / Digital OUTs / Leds(01-04)
            '------------------------------------------------------------------------------------------------------
            TbPg_DigOUTLedCnfg.Text = languageDict("Leds(01-04)")
            ' The LED page reuses Output and OutputFunction for its four indicator rows.
            Lbl_DigOUTLedCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTLedCnfg_Cap_Fnc.Text = languageDict("OutputFunction")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Options
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub1 / Basic
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")
            ' The Modbus group reads Address and TCP/IPPort. The slash is part of the key.
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")
            Lbl_Cnfg_WebRfrsh.Text = languageDict("WebRefreshRate")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")
            Lbl_Cnfg_PingPeriod.Text = languageDict("PingPeriod")
            ' The refresh and ping periods each have a sec unit label.
            Lbl_Cnfg_WebRfrsh_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")
            Lbl_Cnfg_PingPeriod_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")
            ' The modem selection combo must hold six items, indexes 0 to 5, all from table
            ' entries.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")
            ' Latitude and Longitude use numbered labels in the Engine group.
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub2 / Ip Settings
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")
            ' The web group reads the control and programming enables and the server port. The
            ' user IP mask group reads IP#1 to IP#3, with the hash sign in each key.
            GrpBx_Cnfg_Comm_Web.Text = languageDict("Web")
            ChckBx_Cnfg_WebCntrl.Text = languageDict("ControlEnable")
            ChckBx_Cnfg_WebPrgrm.Text = languageDict("ProgrammingEnable")
            Lbl_Cnfg_WebSrvrPort.Text = languageDict("ServerTCP/IPPort")
            GrpBx_Cnfg_Comm_UsrIPAdr.Text = languageDict("UserIPMask")
            Lbl_Cnfg_UsrIpAdr1.Text = languageDict("IP#1")
            Lbl_Cnfg_UsrIpAdr2.Text = languageDict("IP#2")
            Lbl_Cnfg_UsrIpAdr3.Text = languageDict("IP#3")
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")
            ' The two server addresses and ports reuse the Address#1, Address#2 and Port keys,
            ' which the SNTP group on the Ethernet page reads again.
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")
            GrpBx_Cnfg_Comm_AnnIPAdr.Text = languageDict("AnnIPAddr")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub3 / E-mail
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgEmail.Text = languageDict("Email")
            ' The SMTP group reads Port, the server name, the account name and the password
            ' captions. The Email group below reads three notification checkboxes and three
            ' address captions.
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
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub4 / DNS
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgDns.Text = languageDict("DNS")
            ' The dynamic DNS page reads six captions. The user name and password keys are the
            ' same entries used on the GSM APN group.
            GrpBx_Cnfg_Comm_DNS.Text = languageDict("DynamicDNS")
            Lbl_Cnfg_DnsDmnNm.Text = languageDict("DomainName")
            Lbl_Cnfg_DnsIpCnfrm.Text = languageDict("IPConfirm.Addr.")
            Lbl_Cnfg_DnsMmbrs.Text = languageDict("MembershipAddr.")
            Lbl_Cnfg_PingAddr.Text = languageDict("PingAddress")
            Lblx_Cnfg_DnsUsrNm.Text = languageDict("UserName")
            Lblx_Cnfg_DnsUsrPsw.Text = languageDict("UserPassword")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub5 / GSM
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgGsm.Text = languageDict("GSM")
            ' The GSM group title reads the generic Enable key. Its eight checkboxes each read a
            ' key of their own.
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
            ' The SIM PIN and service centre captions are followed by the APN group with Name,
            ' UserName and UserPassword.
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo")
            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN")
            Lbl_Cnfg_ApnNm.Text = languageDict("Name")
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword")
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber")
            ' The four SMS number captions read No#1 to No#4. These are distinct from the plain No
            ' key used for table columns.
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub6 / ETHERNET
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")
            ' The Ethernet key is read for the tree node, the tab and the group box. The enable
            ' checkbox reads the generic Enable key.
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict("Ethernet")
            ChckBx_Cnfg_EthrntEnb.Text = languageDict("Enable")
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict("EthernettoRS485GatewayEnable")
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict("IPAddress")
            Lbl_Cnfg_NtwIpAdr.Text = languageDict("NetworkIP")
            Lbl_Cnfg_GwyIpAdr.Text = languageDict("GatewayIP")
            Lbl_Cnfg_IpSubMsk.Text = languageDict("SubnetMask")
            ' The SNTP group reads its refresh rate caption and two address and port pairs, shared
            ' with the server fields on the IP settings page.
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict("SNTPPrmtrs")
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict("SNTPRefreshRate")
            Lbl_Cnfg_SNTPAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_SNTPAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_SNTPPort1.Text = languageDict("Port")
            Lbl_Cnfg_SNTPPort2.Text = languageDict("Port")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Communication / Option Sub7 / RS485RS232
            '------------------------------------------------------------------------------------------------------
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")
            ' The RS485 page reads three captions with hyphenated keys, RS-485Enable and
            ' RS-485BaudRate, and ModbusMasterActive.
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")
            '------------------------------------------------------------------------------------------------------
            ' Page Config / Synchronization / No-Brake Transfer
            '------------------------------------------------------------------------------------------------------
            TbPg_NoBrakeTransfer.Text = languageDict("NoBrakeTransfer")
            ' The no-break transfer frame and its enable checkbox open the last section. The tab
            ' and the frame share the NoBrakeTransfer entry with the tree node.
            GrBxCnt_NoBrakeTransfer_Frame.Text = languageDict("NoBrakeTransfer")
            chkBx_NoBrakeTransferEnable.Text = languageDict("NoBrakeTransferEnable")
            ' The captions sit in odd-numbered labels from Label5 to Label15, plus
            ' Lbl_VoltDiffChck. They read the sync timeout, contactor timer, the three maximum
            ' differences and the phase angle offset.
            Label5.Text = languageDict("SynchFailTimeout")
            Label7.Text = languageDict("ContactorTimer")
            Label9.Text = languageDict("MaxFrequencyDifference")
            Lbl_VoltDiffChck.Text = languageDict("VoltDiffChck")
            Label11.Text = languageDict("MaxVoltageDifference")
            Label13.Text = languageDict("MaxPhAngDiff")
            Label15.Text = languageDict("PhAngOffSet")

            ' The unit labels pair with the captions: Label4 and Label6 read sec, Label8 reads Hz,
            ' and Label12 and Label14 read Degree. These are the final assignments of the pass.
            Label4.Text = languageDict("sec")
            Label6.Text = languageDict("sec")
            Label8.Text = languageDict("Hz")
            Label12.Text = languageDict("Degree")
            Label14.Text = languageDict("Degree")
            '------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrm_D510/ChangeComponentLanguage()" & vbCrLf & ex.ToString, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
   
End Class
End Namespace
