' Puts the current language onto the main form: every caption, tree node label, combo box entry,
' chart title and grid column header is replaced with the value that languageDict returns for a
' fixed key. All of the work happens in one private method whose body is a single Try block. The
' assignments therefore run strictly top to bottom. If any lookup or any index into a control
' collection throws, the pass ends at that line: everything above it is already translated and
' everything below keeps its previous text. The caught exception is shown to the user only when
' flag_developmentVersion is True. The method writes to WinForms controls, so it has to run on the
' thread that owns the form.
Imports System.IO
Imports System.Threading
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is to write strings into this form's
    ''' controls. Each line passes a fixed key to languageDict and stores the result unchanged, or
    ''' with a small suffix added. Calling it again after languageDict has been refilled therefore
    ''' relabels the whole form in the new language. Each assignment replaces the whole Text or
    ''' item, so the earlier translation is discarded rather than merged.
    ''' </summary>
    Private Sub ChangeComponentLanguage()  '        **** Check for new components ****
        ' The whole relabel pass sits inside this one Try, and that gives order two effects. A
        ' later assignment to the same control overwrites an earlier one. An exception on any line
        ' skips every line below it but keeps every line above it. A new line with a bad key or
        ' index placed near the top would therefore leave most of the form untranslated.
        Try 'Keep always following order
            '****************************************************************************
            'Form Buttons
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            Btn_WrToFile.Text = languageDict("WriteToFile")
            '****************************************************************************
            'MenuItems
            FileToolStripMenuItem.Text = languageDict("File")
            ExitToolStripMenuItem.Text = languageDict("Exit")
            ToolsToolStripMenuItem.Text = languageDict("Tools")
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            ' The "Enable" key used on this submenu item also labels the J1939, crank cut, GSM
            ' group and Ethernet check boxes further down. Changing that one entry changes all of
            ' them.
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")
            LanguageToolStripMenuItem.Text = languageDict("Language")
            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")
            '****************************************************************************
            'TabPages
            TbPg_ScadaMain.Text = languageDict("Scada")
            TbPg_ConfigMain.Text = languageDict("Configuration")
            'TreeView Scada
            TrVw_MainScd.Nodes(0).Text = languageDict("General")
            ' "Mains" labels this node, the Config tree node 2, the Mains scada tab, the general
            ' page heading and, after upper-casing, the panel button. That makes it one of the
            ' most widely shared keys in the method.
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine")
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs")
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs")
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics")
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms")
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters")
            ' "EventLog" is also the key for the event log tab page caption further down. The tree
            ' node and the tab it leads to therefore always show the same text.
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog")
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage")
            ' "UserOutputs" on this node is reused unchanged for the user outputs tab caption.
            ' With a number appended, it is also used for the four output row labels.
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")
            'TreeView Config
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            ' The same "Options" key labels child nodes under Module, Generator and Engine, and
            ' several Options group boxes on the pages. Giving one of them a different translation
            ' needs a new key.
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")
            ' The Generator group is addressed with child indexes 0 through 9, so it needs ten
            ' child pages in this order, from Topology down to ContactorBlock.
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
            ' The Mains group is addressed with child indexes 0 through 4. It reuses the
            ' "Topology", "Timers", "Voltage", "Frequency" and "ContactorBlock" keys of the
            ' Generator group, so both groups show identical child labels.
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock")
            ' The Engine group is addressed with child indexes 0 through 11. That makes it the
            ' widest branch addressed in the tree, and the one most sensitive to a page being
            ' added or removed in the designer.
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
            ' The three sender nodes use the keys "Sender01" to "Sender03", which also set the
            ' three sender configuration tab captions further down.
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")
            ' The digital input node labels embed the input number ranges in the key itself, such
            ' as "StandartInputs(01-08)". The same keys label TabPage1 to TabPage5 on the scada
            ' page. The configuration tab pages use other spellings, "Std.Inputs(01-08)" and "Ext.
            ' Inputs (09-16)", and those are separate lookups.
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("ExtensionInputs(09-16)")
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(17-24)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(25-32)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(33-40)")
            ' The output nodes use "ExtensionOutputs(07-22)". The scada tab uses
            ' "ExtensionOutputs(05-22)" and the config tab uses "Ext.Outputs(07-22)". These are
            ' three distinct key strings, so the language data decides whether they show the same
            ' text.
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(01-04)")
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(07-22)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(23-36)")
            ' The Communication children run Basic, IPSettings, Email, GSM, RS485RS232, Wifi,
            ' Ethernet by index. The page sections later in this method are in a different order,
            ' so a node index is independent of where its page is handled below.
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("RS485RS232")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Wifi")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("Ethernet")

            'General
            TbPg_General.Text = languageDict("General")
            ' The panel button labels are upper-cased with the invariant culture, so the result
            ' does not depend on the PC's regional settings. For example, a value of "Mains"
            ' becomes "MAINS". If a lookup returns Nothing, calling ToUpperInvariant on it throws,
            ' and the pass stops here.
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant
            ' "Run_Big" is the one panel label that is not upper-cased in code. Its dedicated key
            ' has to carry the casing itself.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant

            ' Every measurement label in the summary blocks gets ":" added in code. If the "Freq"
            ' entry held "Freq", the label would read "Freq:". A translation that already ends in
            ' a colon would therefore show two.
            Lbl_Gnrl_Mains.Text = languageDict("Mains")
            ' The phase keys VL1-N through PFTot are shared between this mains block and the
            ' genset block below. Changing one entry relabels the same row in both.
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

            ' The genset block mirrors the mains block line for line, with the same fourteen
            ' measurement keys in the same order. Only the heading key, "Genset", differs.
            Lbl_Gnrl_Gens.Text = languageDict("Genset")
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

            Lbl_Gnrl_Engn.Text = languageDict("Engine")
            ' The engine summary captions also get a trailing colon. The keys here, such as
            ' "EngineTemp" and "OilTemp", are different from the longer "EngineTemperature" and
            ' "OilTemperature" keys used on the Engine scada page.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") & ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") & ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") & ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") & ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") & ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") & ":"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") & ":"
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") & ":"
            ' The service countdown captions come in hour and day pairs for services 1 to 3. Each
            ' has its own numbered key, so a translation must supply all six.
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") & ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") & ":"

            ' The alarm heading on the general page shares the "Alarms" key with the Scada tree
            ' node and the Alarms tab caption.
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")

            'Mains Scada TabPage
            TbPg_MainsScd.Text = languageDict("Mains")
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            ' This page uses the full "Frequency" key, while the general page uses "Freq". A
            ' language file can give the two places different lengths of text.
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")

            'Generators Scada TabPage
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

            'Engine Scada TabPage
            TbPg_EngineScd.Text = languageDict("Engine")
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")

            'DigitalInputs Scada TabPage
            TbPg_DigINScd.Text = languageDict("DigitalInputs")
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            TabPage2.Text = languageDict("ExtensionInputs(09-16)")
            TabPage3.Text = languageDict("ExtensionInputs(17-24)")
            TabPage4.Text = languageDict("ExtensionInputs(25-32)")
            TabPage5.Text = languageDict("ExtensionInputs(33-40)")
            ' Label81, Label80 and Label79 are the column headings of the inputs grid: number,
            ' function and state.
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")
            ' The eight function labels, one per standard input, all receive the same generic
            ' "DigitalInput" caption.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")


            'DigitalOutputs Scada TabPage 
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")
            TabPage7.Text = languageDict("StandartOutputs(01-04)")
            TabPage6.Text = languageDict("ExtensionOutputs(05-22)")
            ' The key "Extension Outputs(23-36)" contains a space, unlike the tree node key
            ' "ExtensionOutputs(23-36)". The two are different strings.
            TabPage8.Text = languageDict("Extension Outputs(23-36)")
            ' Label347, Label346 and Label345 are the output grid headings. The four
            ' Lbl_Output_fnc labels below all get the generic "DigitalOutput" text.
            Label347.Text = languageDict("OutputNumber")
            Label346.Text = languageDict("FunctionName")
            Label345.Text = languageDict("State")
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")

            'AnalogInputs Scada TabPage
            TbPg_AnINScd.Text = languageDict("AnalogInputs")
            ' Two separate labels both read "Value". The three function labels share
            ' "InputFunction" for the three analog inputs.
            Lbl_AnIN_Cap_No.Text = languageDict("Input")
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")
            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")

            'Harmonics Scada TabPage
            TbPg_HarmScd.Text = languageDict("Harmonics")
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            ' Titles(0) and ChartAreas(0) address the first title and the first chart area of each
            ' chart. Each chart must already contain at least one of each, or the indexer throws
            ' and the pass ends. Only the X axis titles are set; Y axis titles are left as they
            ' are.
            THDChart.Titles(0).Text = languageDict("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")
            ScopeChart.Titles(0).Text = languageDict("ScopeMeter")
            ' The scope chart's X axis caption comes from the "millisecond" key. The THD chart's X
            ' axis uses "HarmonicDistortion".
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")

            'Alarm Scada TabPage
            TbPg_AlarmScd.Text = languageDict("Alarms")
            ' The three alarm column captions use "ShutDown", "LoadDump" and "Warning". These are
            ' the same keys that fill the alarm action combo boxes on the configuration pages.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")

            'Counter Scada TabPage
            TbPg_CntrsScd.Text = languageDict("Counters")
            ' The counters table headings are "No", "Counters", "Value" and "Reset". "Counters"
            ' also names the tab and tree node, and "No" is reused on the user page.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")
            ' One caption per counter row, in the table's row order. Each row's set or reset
            ' button further down has its own key.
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

            ' Five reset buttons share the "CounterReset" key. The engine run hours button instead
            ' uses "SetEngineRunHours", and the service buttons use one numbered key each.
            Btn_Rst_GenRun.Text = languageDict("CounterReset")
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset")
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours")
            Btn_Rst_GenkW.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset")
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset")
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset")
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset")
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset")
            ' The set buttons for the mains and export counters use abbreviated keys such as
            ' "SetM.Tot.KVArh(Ind)". The keys are strings, so the dots and brackets are part of
            ' the key.
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh")
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")
            ' The all-counters reset button is labelled last in this group, after every row
            ' button.
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")

            'EventLog Scada TabPage
            TbPg_EvntLogScd.Text = languageDict("EventLog")
            ' The event log buttons reuse the form-level "ReadFromDevice" and "WriteToFile" keys
            ' set at the top.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")

            ' Grid headers are set through Columns(i), which addresses the column by its index in
            ' the collection, not its on-screen DisplayIndex. The grid needs at least 27 columns,
            ' indexes 0 through 26. A shorter grid makes the indexer throw, and the pass stops.
            ' Only the header text changes; rows and cell values are untouched.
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
            ' From this column on, the headers reuse engine measurement keys from the scada pages.
            ' The grid and the Engine page therefore share translations.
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
            ' "Spn" and "Fmi" head the last two columns, 25 and 26.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")

            'UserPage Scada TabPage
            TbPg_UsrPgScd.Text = languageDict("UserPage")
            Lbl_UsrPg_Cap_No.Text = languageDict("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")

            'UserOutputs Scada TabPage
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")
            Label76.Text = languageDict("OutputName")
            Label77.Text = languageDict("Control")
            ' The number is added after the lookup, so it stays a plain digit in every language.
            ' If the "UserOutputs" entry held "User Output", the labels read "User Output 1" to
            ' "User Output 4".
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") & " 1"
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") & " 2"
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") & " 3"
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") & " 4"
            ' All four toggle buttons share the "ON/OFF" key.
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict("ON/OFF")
            Btn_UserOutputs_4.Text = languageDict("ON/OFF")

            'Config Module Functionlity TabPage
            TbPg_DevCnfgFnct.Text = languageDict("Functionality")
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")
            ' The CT location radio buttons reuse "Genset" and "Load", so their captions match the
            ' general page heading and the Load tree node.
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")

            'Config Module Screen TabPage
            TbPg_DevCnfgScr.Text = languageDict("Screen")
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")
            ' This label is written again with the "sec" key on the engine timers page. After a
            ' complete pass it shows the "sec" text. If the pass stops between the two writes, it
            ' keeps the "min" text from here.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")
            ' Combo box entries are replaced in place by index. The list length and order do not
            ' change, so a selection stored as an index still points at the same entry after
            ' translation. The combo must already hold at least five items, or the indexer throws.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")
            ' The language combo has two entries, index 0 "English" and index 1 "Local". Both are
            ' looked up like any other text.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")
            ' The RTC adjustment group has one coefficient caption.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")

            'Config Module Options TabPage
            TbPg_DevCnfgOpt.Text = languageDict("Options")
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")
            ' The event log check boxes reuse alarm keys such as "ShutDown" and "LoadDump". Their
            ' captions therefore match the scada alarm headings.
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

            'Config Module Timers TabPage
            TbPg_DevCnfgTmr.Text = languageDict("Timers")
            ' On the module timers page, each timer caption is followed by its unit label, using
            ' "sec" or "min".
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
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual")
            ' Ten spaces are appended after the translated text, so the check box caption always
            ' ends in that blank run whatever the language.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") & "          "

            'Config Module Exercise TabPage
            TbPg_DevCnfgExc.Text = languageDict("Exercise")
            ' The exercise settings group: captions first, then the period combo and fourteen week
            ' and day combos.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")
            ' The period combo needs at least two items: index 0 "Weekly", index 1 "Monthly".
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")

            ' Each of the seven week combos needs at least four items, indexes 0 to 3. The keys
            ' "1.Week" to "4.Week" keep their digits inside the key.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict("4.Week")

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

            ' The seventh week combo is the last of the identical week blocks. Any change to the
            ' week keys must be made in all seven blocks.
            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict("4.Week")

            ' Day combos map index 0 to "Monday" through index 6 to "Sunday". Each of the seven
            ' day combos must hold at least seven items.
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

            ' The seventh day combo ends the exercise section. The same weekday keys label the
            ' scheduler rows that follow.
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")


            'Config Module Scheduler TabPage
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")
            ' Scheduler day labels use the weekday keys. Each day has an "AllAuto" and an "AllOff"
            ' button, fourteen buttons in all, all sharing two keys.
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

            'Config Remote Battery TabPage
            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery")
            ' The remote battery page labels Label4, Label5 and Label2 are matched by name only.
            ' Their captions come from "ChargeVoltage", "ChargeTmr" and "DischargeLmt".
            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery")
            Label4.Text = languageDict("ChargeVoltage")
            Label5.Text = languageDict("ChargeTmr")
            Label2.Text = languageDict("DischargeLmt")

            'Config Module Time TabPage
            TbPg_DevCnfgTime.Text = languageDict("Time")
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")
            ' This caption is built from two lookups with a space between them. If "Local" held
            ' "Local" and "Time" held "Time", it would read "Local Time". Both keys must resolve,
            ' or the pass stops here.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") & " " & languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")

            'Config Module DataLogging TabPage
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")
            ' The data logging page: group, period caption and the "sec" unit.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")

            'Config Gens Topology TabPage
            TbPg_GensCnfgCnt.Text = languageDict("Topology")
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            ' The connection type combo needs at least eight items, indexes 0 to 7. The same eight
            ' keys fill the mains connection combo, so both lists stay aligned entry by entry.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            'Config Gens Options TabPage
            TbPg_GensCnfgOpt.Text = languageDict("Options")
            ' Primary, secondary and tertiary groups each use "NominalVoltage" twice, for the
            ' phase-neutral and the phase-phase label. Only the "VPh-N" unit label tells the rows
            ' apart.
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
            ' GroupBox1 and Label229 to Label222 hold the tertiary values. They carry the same
            ' keys as the primary and secondary groups above.
            GroupBox1.Text = languageDict("TertiaryValues")
            Label229.Text = languageDict("NominalVoltage")
            Label224.Text = languageDict("VPh-N")
            Label207.Text = languageDict("NominalVoltage")
            Label223.Text = languageDict("NominalFrequency")
            Label222.Text = languageDict("Hz")
            ' The transformer ratio and hysteresis captions. The hysteresis voltage unit again
            ' uses "VPh-N".
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")

            'Config Gens Display TabPage
            TbPg_GensCnfgDsp.Text = languageDict("Display")
            ' The display page has three column headings, then one nominal voltage row per value
            ' set and hysteresis and crank rows, each with a "VPh-N" unit.
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values")
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio")
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues")
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1")
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2")
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N")
            Label116.Text = languageDict("NominalVoltage-3")
            Label115.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")

            'Config Gens Timer TabPage
            TbPg_GensCnfgTmr.Text = languageDict("Timers")
            ' Each generator timer caption is paired with a unit label on the next line. Only the
            ' load add-substract delay uses "min".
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

            'Config Gens Voltage Tabpage
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")
            ' There are two sets of four limit captions, one beside each value column. The six
            ' unit labels cover value sets 1 to 3, each with Ph-N and Ph-Ph keys.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")
            Label201.Text = languageDict("LowVoltageShutdown")
            Label204.Text = languageDict("LowVoltageWarning")
            Label203.Text = languageDict("HighVoltageWarning")
            Label202.Text = languageDict("HighVoltageShutdown")
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")
            Label177.Text = languageDict("V2Ph-N")
            Label142.Text = languageDict("V2Ph-Ph")
            Label88.Text = languageDict("V3Ph-N")
            Label86.Text = languageDict("V3Ph-Ph")
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")
            ' The unbalance action combo needs four items, in the order None, ShutDown, LoadDump,
            ' Warning. The current unbalance and service alarm level combos use the same order.
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")

            'Config Gens Frequency TabPage
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")
            ' The frequency units are distinct keys "Hz-1", "Hz-2" and "Hz-3", one per nominal
            ' value set.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")
            Label232.Text = languageDict("Hz-2")
            Label238.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")

            'Config Gens Current TabPage
            TbPg_GensCnfgCur.Text = languageDict("Current")
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")
            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")
            Label89.Text = languageDict("OverCurrent3")
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")
            ' The overcurrent alarm level combo has only two entries, ShutDown and LoadDump, with
            ' no None or Warning.
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")

            'Config Gens Load TabPage
            TbPg_GensCnfgLoad.Text = languageDict("Load")
            ' The reverse power and overload groups each give their timer unit as "sec".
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
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")

            'Config Gens Multiple Load Management TabPage
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")
            ' The label text follows the key, not the control name. Lbl_Cnfg_GnLdAd1 shows the
            ' "MultiLoadSubstract" entry, and Lbl_Cnfg_GnLdSb1 shows "MultiLoadAdd".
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

            'Config Gens ContactorBlock Tabpage
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")
            ' The group box and the tab page share the "ContactorBlock" key, the same key as the
            ' tree nodes under Generator and Mains.
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")
            GroupBox3.Text = languageDict("Options")
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")
            ' The auxiliary alarm level combo has two entries, index 0 "LoadDump" and index 1
            ' "Warning". The mains contactor page combo uses the same order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning")
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")
            GroupBox4.Text = languageDict("CircuitBraker")
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")

            'Config Mains Topology TabPage
            TbPg_MainsCnfgCnt.Text = languageDict("Topology")
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict("PhaseOrderCheck")
            ' The mains connection combo uses the same index-to-key order as the generator combo,
            ' so an index means the same topology in both lists.
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            'Config Mains Timer TabPage
            TbPg_MainsCnfgTmr.Text = languageDict("Timers")
            ' The mains timers page has two timer captions, each with a "sec" unit.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")

            'Config Mains Voltage TabPage
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")
            ' Like the generator page, this page has a second set of captions in generic labels
            ' (Label191, Label189, Label190), plus six unit labels for three value sets.
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")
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

            'Config Mains Frequency TabPage
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")
            ' The mains frequency limits use the same "Hz-1" to "Hz-3" unit keys as the generator
            ' page.
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")
            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")


            'Config Mains ContactorBlock TabPage
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")
            ' The mains contactor block mirrors the generator one through generic names,
            ' GroupBox2, Label247 and onward, with the same keys in the same order.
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

            'Config Engine Options TabPage
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            ' One nominal speed caption per value set, each followed by an "Rpm" unit label.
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
            ' The heating method radio buttons are "Timer" and "TimerAndTemperature".
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")

            'Config Engine Timer TabPage
            TbPg_EngineCnfgTmr.Text = languageDict("Timers")
            ' Seventeen timer captions come first, then their seventeen unit labels in the same
            ' order. Adding a timer means adding a line to each list.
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
            ' This write replaces the "min" text given to the same label on the screen page. With
            ' a complete pass, "sec" is what remains.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")
            ' The engine start delay is the one timer on this page whose unit is "min".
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

            'Config Engine Speed TabPage
            TbPg_EngineCnfgSpd.Text = languageDict("Speed")
            ' The parentheses around the lookup have no effect on the value assigned.
            GrpBx_Cnfg_Eng_Rpm.Text = (languageDict("Rpm"))
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")
            Label188.Text = languageDict("ShutdownLowLimits")
            Label187.Text = languageDict("WarningLowLimits")
            Label180.Text = languageDict("WarningHighLimits")
            Label122.Text = languageDict("ShutdownHighLimits")
            ' The speed limit units "Rpm-1" to "Rpm-3" are separate keys, one per nominal speed
            ' set.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")
            GrpBx_Cnfg_Eng_RpmFail.Text = (languageDict("SpeedFail"))
            Lbl_Cnfg_FlTmr_Rpm.Text = (languageDict("Timer"))
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = (languageDict("sec"))
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")
            ' The pole pair caption sits with the measurement-from-frequency check box in the RPM
            ' measurement group.
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")

            'Config Engine MPU TabPage
            TbPg_EngineCnfgMpu.Text = languageDict("MPU")
            ' The magnetic pickup page: loss-of-signal check, its alarm level and delay, and the
            ' tooth count caption.
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")

            'Config Engine Battery TabPage
            TbPg_EngineCnfgBat.Text = languageDict("Battery")
            ' Four battery limit captions, each followed by a "Vdc" unit label.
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
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")

            'Config Engine Charge TabPage
            TbPg_EngineCnfgChrg.Text = languageDict("Charge")
            ' The charge voltage page has two limit captions with "Vdc" units and a fail timer in
            ' seconds.
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")

            'Config Engine Crank TabPage
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")
            ' The crank cut captions reuse "Voltage", "Frequency", "Speed" and "ChargeVoltage".
            ' Units are given only for frequency, speed and charge voltage.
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

            ' The oil pressure crank cut group reuses "Enable" for its check box and "Delay" with
            ' a "sec" unit.
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")

            'Config Engine Fuel TabPage
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")
            ' The fuel pump limits, then tank capacity in "Lts" and hourly consumption.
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
            ' The volume unit combo uses index 0 "Liter" and index 1 "Gallon". The count type
            ' combo below uses index 0 "Filling" and index 1 "Consumption".
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")
            Lbl_FuelCntType.Text = languageDict("FuelCntType")
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")

            'Config Engine Coolant TabPage
            TbPg_EngineCnfgCool.Text = languageDict("Coolant")
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")
            ' "Turn-On" and "Turn-Off" are reused for the cooler, heater and both fans on the next
            ' page.
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")

            'Config Engine Fan TabPage
            TbPg_EngineCnfgFan.Text = languageDict("Fans")
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")

            'Config Engine Service TabPage
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")
            ' Each of the three service groups has hour and month captions, an alarm level combo
            ' of four entries in the None, ShutDown, LoadDump, Warning order, and a numbered reset
            ' check box.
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
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options")
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")

            'Config Engine CAN TabPage
            TbPg_EngineCnfgCan.Text = languageDict("CAN")
            ' "J1939" labels two separate group boxes, the main settings group and the speed
            ' group.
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
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")
            ' Both J1939 alarm type combos have two entries, index 0 "ShutDown" and index 1
            ' "LoadDump".
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")

            'Config Sender1 Tabpage
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            ' Sender pages 1 to 3 use the same key set. The control names differ only in the
            ' _Snd1/_Snd2/_Snd3 suffix, so a caption change belongs in all three blocks.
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


            'Config Sender2 Tabpage
            TbPg_Snd2Cnfg.Text = languageDict("Sender02")
            ' Sender 2 block, identical keys to sender 1.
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

            'Config Sender3 Tabpage
            TbPg_Snd3Cnfg.Text = languageDict("Sender03")
            ' Sender 3 block, identical keys to sender 1.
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

            'Config StdInput TabPage
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' The standard input page has nine column headings, including "Switch". The extension
            ' pages below have eight.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            'Config Extension Input1 TabPage
            TbPg_DigINExt1Cnfg.Text = languageDict("Ext. Inputs (09-16)")
            ' The extension input pages use the spaced key form "Ext. Inputs (09-16)", which
            ' differs from the tree and scada keys for the same range.
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            'Config Extension Input2 TabPage
            TbPg_DigINExt2Cnfg.Text = languageDict("Ext. Inputs (17-24)")
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            'Config Extension Input3 TabPage
            TbPg_DigINExt3Cnfg.Text = languageDict("Ext. Inputs (25-32)")
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            'Config Extension Input4 TabPage
            TbPg_DigINExt4Cnfg.Text = languageDict("Ext. Inputs (33-40)")
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            'Config Stadart Output TabPage
            TbPg_DigOUTStdCnfg.Text = languageDict("Std.Outputs(01-04)")
            ' The standard output page has one number/function heading pair. Each extension page
            ' has two pairs, one per column.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")

            'Config Extension Output1 TabPage
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(07-22)")
            ' Extension output page 1 has two side-by-side column sets, both using "Output" and
            ' "OutputFunction".
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")

            'Config Extension Output2 TabPage
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(23-36)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")

            'Config Basic Connectivity TabPage
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")
            ' The Modbus address and TCP port captions are followed by the refresh timer group.
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")
            ' The modem selection combo needs six items, indexes 0 to 5, in this order.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")
            ' Label230 and Label231 carry the latitude and longitude captions in the engine info
            ' group.
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")

            'Config IP Settings TabPage
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")
            ' The server addresses use "Address#1" and "Address#2", the same keys as the SNTP
            ' addresses on the Ethernet page.
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")

            'Config Email TabPage
            TbPg_ComCnfgEmail.Text = languageDict("Email")
            ' The SMTP group, then the email notification check boxes and three numbered address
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

            'Config GSM TabPage
            TbPg_ComCnfgGsm.Text = languageDict("GSM")
            ' The GSM enable group caption comes from the generic "Enable" key. The eight check
            ' boxes inside each have their own key.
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
            ' The SMS number captions "No#1" to "No#4" are separate keys.
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")

            'Config Ethernet TabPage
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")
            ' The Ethernet group and its enable check box, then the IP address and SNTP groups.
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

            'Config RS485 RS232 TabPage
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")
            ' The tab caption was already set with this key four lines above. A full pass
            ' therefore leaves it unchanged.
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")
            GrpBx_Cnfg_Comm_RS232.Text = languageDict("RS232")

            'WIFI
            GrpBx_Cnfg_Comm_WIFI.Text = languageDict("Wifi")
            Lbl_Cnfg_SSID.Text = languageDict("SSID")
            Lbl_Cnfg_WifiPass.Text = languageDict("Wifi Password")
            '****************************************************************************

        Catch ex As Exception
            ' Outside development builds the exception is swallowed. There is no rethrow and no
            ' log, and the method returns normally with the form partly relabelled.
            If flag_developmentVersion = True Then
                ' The message box shows a fixed heading line, a blank line and the exception
                ' message. Its title comes from MsgBxPrgTitleStr, with an OK button and an error
                ' icon.
                MessageBox.Show("MainFrm_D300/ChangeComponentLanguage()" & ControlChars.NewLine & ControlChars.NewLine &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


End Class
End Namespace
