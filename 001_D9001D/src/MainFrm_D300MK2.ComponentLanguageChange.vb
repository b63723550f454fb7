' Relabels the main form's captions from the currently loaded language table, so the interface can
' switch language at run time without being rebuilt. A single method reads each caption by key
' from languageDict and writes it into tool-strip items, tab pages, tree nodes, labels, buttons,
' group boxes, check boxes and radio buttons, and also into combo-box items, chart titles and grid
' column headers. The only state it shares is those controls and the dictionary, which must
' already hold the chosen language when the method runs. Everything runs inside one Try block, so
' a failure at any step leaves every later control with its previous text.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

#Region "ComponentLanguageChange Function"
    ''' <summary>
    ''' Rewrites captions in a fixed top-down order: tool bar, the two tree views, the SCADA pages,
    ''' then each configuration page in tree order. The steps do not depend on each other, so order
    ''' only matters when something fails: the first lookup or assignment that throws ends the
    ''' method, and every control after it keeps its old text. Every assignment overwrites the
    ''' control's whole text rather than adding to it. Calling the method again after loading
    ''' another language therefore repaints the form cleanly. The controls must already exist when
    ''' it runs, so it has to be called after the designer code has built the form.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' One Try covers the whole body, so there is no recovery per control. A missing node,
        ' column or combo item, or a lookup that throws, aborts everything after that point. When
        ' some captions stay in the old language after a switch, the first stale control is the
        ' place to look.
        Try
            ' TOOL BAR
            ' =========================================================================
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            Btn_WrToFile.Text = languageDict("WriteToFile")
            FileToolStripMenuItem.Text = languageDict("File")
            ExitToolStripMenuItem.Text = languageDict("Exit")
            ToolsToolStripMenuItem.Text = languageDict("Tools")
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            ' The menu items are relabeled but not rebuilt. Any item added to these menus at run
            ' time keeps whatever text it was given when it was created.
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")
            LanguageToolStripMenuItem.Text = languageDict("Language")
            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")

            ' PANEL TREE
            ' =========================================================================
            TbPg_ScadaMain.Text = languageDict("Scada")
            TbPg_ConfigMain.Text = languageDict("Configuration")

            ' ---------------------------------------------------------------------------------
            ' PANEL TREEVIEW SCADA
            ' ---------------------------------------------------------------------------------
            TrVw_MainScd.Nodes(0).Text = languageDict("General")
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
            ' Index 12 is the last SCADA root node written, so the tree needs at least thirteen
            ' root nodes. Each node label here reuses the key of the matching SCADA tab page
            ' further down, keeping tree and tab wording the same.
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")


            ' ---------------------------------------------------------------------------------
            ' PANEL TREEVIEW CONFIG
            ' ---------------------------------------------------------------------------------
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")

            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")

            ' The Generator section needs ten children (0 to 9). Keys such as "Options", "Timers"
            ' and "Voltage" are shared with other sections, so one translation of "Timers" covers
            ' the Module, Generator, Mains and Engine pages alike.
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


            ' The Mains root reuses the "Mains" key already shown on SCADA node 1. Its five
            ' children (0 to 4) follow the Generator section's key names, which keeps equivalent
            ' pages worded identically in both sections.
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock")

            ' Engine is the largest section and needs twelve children (0 to 11). The tab pages
            ' relabeled later in the Engine part of the configuration page use the same keys in
            ' the same order, from "Options" to "CAN".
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

            ' The three analog-input children use the keys "Sender01" to "Sender03". The three
            ' sender tab pages near the end of the method use the same keys.
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")

            ' The numbers in parentheses are part of the key itself, so a lookup only succeeds if
            ' the dictionary key contains the same range text character for character. The SCADA
            ' digital-input tabs TabPage1 to TabPage5 use these same five keys.
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("ExtensionInputs(09-16)")
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(17-24)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(25-32)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(33-40)")


            ' The Digital Outputs section has three children. The range text inside each key has
            ' to match a dictionary key exactly, just as it does for the input pages.
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(01-04)")
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(07-22)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(23-36)")

            ' Communication needs seven children (0 to 6). The child keys match the headers of the
            ' communication tab pages set at the end of the method, from "Basic" through
            ' "Ethernet".
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("RS485RS232")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Wifi")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("Ethernet")


            ' SCADA PAGE
            ' =========================================================================
            ' GENERAL 
            TbPg_General.Text = languageDict("General")

            ' The large panel-button captions are upper-cased with ToUpperInvariant. This uses the
            ' invariant culture rather than the PC's regional setting, so the result does not vary
            ' between machines: an entry "Mains" always shows as "MAINS", with no culture-specific
            ' letter mapping.
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant()
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant()
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant()
            ' The "Run_Big" entry is used as stored, without ToUpperInvariant. Unlike its four
            ' neighbours, its capitalisation comes only from the dictionary entry, so it has to be
            ' written in the language file in the form the button should show.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant()
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant()


            ' GENERAL -> MAINS
            Lbl_Gnrl_Mains.Text = languageDict("Mains")

            ' Each measurement caption gets a colon appended after lookup, so the dictionary holds
            ' the bare word. An entry "VL1-N" becomes "VL1-N:". Keeping the colon out of the
            ' dictionary means translators never supply it, and every label in this block ends the
            ' same way in every language.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") & ":"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") & ":"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") & ":"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") & ":"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") & ":"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") & ":"
            ' The short keys "Freq", "PTot", "QTot", "STot" and "PFTot" are separate from the
            ' longer "Frequency", "ActivePower(P)" and "PowerFactor" keys used on the detailed
            ' pages. This lets the compact general page and the detailed pages be worded
            ' differently.
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") & ":"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") & ":"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") & ":"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") & ":"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") & ":"

            '' MEASUREMENT -> GENS
            Lbl_Gnrl_Gens.Text = languageDict("Genset")

            ' This block mirrors the mains block key for key, differing only in the GnrlGens
            ' control prefix. A key rename in one block usually needs the same change in the
            ' other.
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

            '' MEASUREMENT -> ENGINE
            Lbl_Gnrl_Engn.Text = languageDict("Engine")

            ' The engine summary labels also take a trailing colon. "EngineTemp" and "OilTemp" are
            ' short keys, separate from "EngineTemperature" and "OilTemperature" on the detailed
            ' engine page.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") & ":"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") & ":"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") & ":"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") & ":"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") & ":"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") & ":"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") & ":"

            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") & ":"
            ' The three service intervals each get an hours caption and a days caption. The digit
            ' in each key (Srv1 to Srv3) matches the digit in the control name, so adding a fourth
            ' interval needs both a new pair of keys and a new pair of labels.
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") & ":"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") & ":"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") & ":"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") & ":"


            '' GENERAL -> ALARMS
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")

            '' MAINS
            TbPg_MainsScd.Text = languageDict("Mains")

            ' The detailed mains page writes its captions without colons. The single "Total" key
            ' labels four different total rows (active, reactive and apparent power, and power
            ' factor), so one dictionary entry controls all four.
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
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

            '' GENS
            TbPg_GenScd.Text = languageDict("Generators")

            ' The generator detail page uses exactly the same keys as the mains detail page, in
            ' the same order. Only the Gen_ control prefix differs.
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

            ' ENGINE
            TbPg_EngineScd.Text = languageDict("Engine")

            ' The detailed engine page adds captions the general page lacks, such as charge
            ' voltage and canopy temperature. It uses the long key forms without a colon.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")


            ' DIGITAL INPUTS
            TbPg_DigINScd.Text = languageDict("DigitalInputs")

            ' TabPage1 to TabPage5 reuse the range keys of configuration tree nodes
            ' Nodes(5).Nodes(0) to Nodes(4). The pairing is by control name, not by tab order, so
            ' moving a tab in the designer keeps its caption.
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            TabPage2.Text = languageDict("ExtensionInputs(09-16)")
            TabPage3.Text = languageDict("ExtensionInputs(17-24)")
            TabPage4.Text = languageDict("ExtensionInputs(25-32)")
            TabPage5.Text = languageDict("ExtensionInputs(33-40)")


            ' These three column headings sit above the standard input rows. The generic designer
            ' names mean the pairing of heading to key is fixed only by this code.
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")

            ' The eight standard-input function labels all receive the same generic "DigitalInput"
            ' entry. After a language change they show that text until something else writes to
            ' them.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")

            ' DIGITAL OUTPUTS

            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")


            ' The output tabs are labeled by control name, so TabPage7 gets the first range and
            ' TabPage6 the second, whatever their order in the TabControl.
            TabPage7.Text = languageDict("StandartOutputs(01-04)")
            TabPage6.Text = languageDict("ExtensionOutputs(05-22)")
            TabPage8.Text = languageDict("Extension Outputs(23-36)")

            Label347.Text = languageDict("OutputNumber")
            Label346.Text = languageDict("FunctionName")
            Label345.Text = languageDict("State")


            ' Only the four standard outputs get a default function caption here. Each one
            ' receives the generic "DigitalOutput" entry.
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")

            ' ANALOG INPUTS
            TbPg_AnINScd.Text = languageDict("AnalogInputs")

            ' The two value-column headers share the "Value" key. The three input function labels
            ' below all get the generic "InputFunction" entry.
            Lbl_AnIN_Cap_No.Text = languageDict("Input")
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")

            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")


            ' HARMONICS
            TbPg_HarmScd.Text = languageDict("Harmonics")
            '' SELECTION
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")

            '' HARMONIC CHANNEL
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            ' Titles(0) and ChartAreas(0) address the first title and first chart area by index.
            ' Each chart must have at least one of each, or this throws. Only the X axis title is
            ' set, so the Y axis keeps its designer text in every language.
            THDChart.Titles(0).Text = languageDict("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")

            '' SCOPE METER
            ScopeChart.Titles(0).Text = languageDict("ScopeMeter")
            ' The scope chart's X axis title comes from the "millisecond" entry, so the axis unit
            ' text is translated along with everything else.
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")

            ' ALARMS
            TbPg_AlarmScd.Text = languageDict("Alarms")

            ' These three alarm-category keys, "ShutDown", "LoadDump" and "Warning", recur
            ' throughout the method: in the event-log check boxes, in the action and alarm-level
            ' combos and in the J1939 limits. One entry change therefore renames the category
            ' everywhere.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")


            ' COUNTERS
            TbPg_CntrsScd.Text = languageDict("Counters")

            ' The counters header row has four columns: number, name, value and reset. "Counters"
            ' here is the same key as the tab page title set just above.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")

            ' Each counter row caption is paired with the button set below it, in the same order.
            ' A new counter row therefore needs both a caption key here and a button key in the
            ' next block.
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

            ' Several reset buttons share "CounterReset", so they all read the same. Only Text
            ' changes; what each button does is left to its handler.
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
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")

            ' EVENT LOG
            TbPg_EvntLogScd.Text = languageDict("EventLog")
            ' The event-log buttons reuse the tool-bar keys "ReadFromDevice" and "WriteToFile", so
            ' they always read the same as the main tool-bar buttons.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")

            ' The event grid headers are set by column collection index, from 0 up to 26, so the
            ' grid must hold at least 27 columns. The collection index does not follow
            ' DisplayIndex, so a column the user drags to a new place keeps its own header.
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
            ' "Spn" and "Fmi" head the last two columns written. Like every other header here,
            ' they are looked up from the dictionary rather than written as fixed text.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")

            ' USER PAGE
            TbPg_UsrPgScd.Text = languageDict("UserPage")

            ' The user page headers reuse the general "No" and "Value" keys also used on the
            ' counters page. Only "Parameters" is specific to this page.
            Lbl_UsrPg_Cap_No.Text = languageDict("No")
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")

            ' USER OUTPUTS
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")
            ' Label76 and Label77 are the two column headings of the user-outputs table. Their
            ' generic names give no hint of position, so the pairing lives only here.
            Label76.Text = languageDict("OutputName")
            Label77.Text = languageDict("Control")

            ' Each output name is the "UserOutputs" entry followed by a space and a fixed number,
            ' so an entry "User Output" shows as "User Output 1". The number is never translated,
            ' and the same key also titles the tab page and tree node 12.
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") + " 1"
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") + " 2"
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") + " 3"
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") + " 4"

            ' The four toggle buttons all read the single "ON/OFF" entry. Their caption stays the
            ' same whatever state the output is in.
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")
            Btn_UserOutputs_2.Text = languageDict("ON/OFF")
            Btn_UserOutputs_3.Text = languageDict("ON/OFF")
            Btn_UserOutputs_4.Text = languageDict("ON/OFF")

            ' CONFIGURATION PAGE
            ' =========================================================================
            '        ----- FUNCTIONALITY VIEW -----
            TbPg_DevCnfgFnct.Text = languageDict("Functionality")

            ' CONFIGURATION PAGE -> FUNCTIONALITY -> DEVICE FUNCTION 
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")

            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")


            ' CONFIGURATION PAGE -> FUNCTIONALITY -> CURRENT TRANSFORMER 
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")

            ' The two radio buttons for the CT location reuse the general "Genset" and "Load"
            ' keys. Changing those entries also renames panel buttons and tree nodes elsewhere.
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")


            ' CONFIGURATION PAGE -> FUNCTIONALITY -> MISCELLANEOUS 
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")

            ' These three miscellaneous options are check boxes, so only their caption text
            ' changes. Their Checked state is left as it was.
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")

            '        ----- SCREEN VIEW -----
            TbPg_DevCnfgScr.Text = languageDict("Screen")

            ' Two different group boxes are both titled from the "Screen" key. The second holds
            ' the default-display and language settings.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")
            ' Unit labels use short shared keys such as "sec", "min", "hour" and "Vdc". Dozens of
            ' unit labels across the configuration pages read the same entry, so one translation
            ' change updates every one of them.
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")


            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")

            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")
            ' Combo items are replaced in place by index. The collection's indexer swaps the item
            ' at that position, so the item count and order stay the same and each position keeps
            ' its meaning. The combo must already hold at least five items, or the first missing
            ' index throws ArgumentOutOfRangeException and ends the method.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")

            ' The language combo has two positions, "English" at 0 and "Local" at 1. Both entries
            ' are themselves translated, so their text follows the loaded dictionary while their
            ' positions never change.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")


            ' The clock adjustment group has one caption, the coefficient label. Its value box
            ' needs no translation.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")

            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")

            '        ----- OPTIONS VIEW -----
            TbPg_DevCnfgOpt.Text = languageDict("Options")

            ' The option check boxes are relabeled one by one. Keys ending in a period, such as
            ' "EnableUnitNotTestedWrn.", have to match the dictionary key including that period.
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")


            ' The event-log enable check boxes reuse the alarm-category keys for shutdown, load
            ' dump and warning, so they read the same as the SCADA alarm captions.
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

            '        ----- TIMERS VIEW -----
            TbPg_DevCnfgTmr.Text = languageDict("Timers")

            ' The alarm-timer group pairs each caption with a unit label. The flashing relay times
            ' use "min" and the others "sec".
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
            ' Ten trailing spaces are added after the looked-up text. The check box caption is
            ' therefore always ten characters longer than the dictionary entry.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") + "          "


            '        ----- EXERCISE VIEW -----
            TbPg_DevCnfgExc.Text = languageDict("Exercise")

            ' The exercise settings page has seven week combos and seven day combos, each written
            ' below with its own copy of the same entries.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")

            ' The period combo needs two items: index 0 is "Weekly" and index 1 is "Monthly". The
            ' order is fixed here, so it is the same in every language.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")

            ' Each of the seven week combos must already hold at least four items. The same four
            ' keys go to positions 0 to 3 in the order "1.Week" to "4.Week", so every combo keeps
            ' an identical order.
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

            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict("1.Week")
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict("2.Week")
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict("3.Week")
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict("4.Week")

            ' Each day combo needs seven items, Monday at index 0 through Sunday at index 6. The
            ' order is fixed by these assignments and not taken from the PC's culture, so it does
            ' not change with the regional first day of the week.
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

            ' The seventh day combo closes the exercise page. Every week and day combo on the page
            ' now holds the same ordered texts.
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")

            '        ----- SCHEDULER VIEW -----
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")

            ' The weekly schedule reuses the day-name keys of the exercise combos, so day names
            ' appear once in the dictionary and read the same on both pages.
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule")
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday")
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday")
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday")
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday")
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday")
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday")
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday")

            ' Each day row has a pair of buttons labeled "AllAuto" and "AllOff". All fourteen
            ' buttons share just these two entries.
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

            '        ----- REMOTE BATTERY VIEW -----
            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery")

            ' The remote battery group uses generic designer labels. Label4, Label5 and Label2 get
            ' the charge voltage, charge timer and discharge limit captions, and this code is the
            ' only record of that mapping.
            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery")
            Label4.Text = languageDict("ChargeVoltage")
            Label5.Text = languageDict("ChargeTmr")
            Label2.Text = languageDict("DischargeLmt")
            '        ----- TIME VIEW -----
            TbPg_DevCnfgTime.Text = languageDict("Time")

            ' The two radio buttons choose between PC time and user-entered time. The "Set" button
            ' keeps only its caption here; its action is untouched.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")

            ' The group title is built from two separate entries joined by a space, "Local" then
            ' "Time". The word order is fixed by the code in every language, and only the
            ' individual words are translated.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") + " " + languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")

            '        ----- DATALOGGING VIEW -----
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")

            ' The data-logging group and its tab header share one key. The period's unit reuses
            ' the shared "sec" entry.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")

            ' CONFIGURATION PAGE -> GENERATOR
            ' -------------------------------------------------------------

            '        ----- TOPOLOGY VIEW -----
            TbPg_GensCnfgCnt.Text = languageDict("Topology")

            ' The phase-order check box sits in the connection-type group. Its caption is
            ' independent of the combo items below.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")

            ' The connection-type combo needs eight items (0 to 7). The mains combo further down
            ' uses the same eight keys in the same order, so both combos list the connection types
            ' identically.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            '        ----- OPTIONS VIEW -----
            TbPg_GensCnfgOpt.Text = languageDict("Options")

            '' NOMINAL - 1
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict("PrimaryValues")
            ' The primary nominal group shows the "NominalVoltage" key twice, once for
            ' phase-to-neutral and once for phase-to-phase. Only the first has a unit label set
            ' here.
            Lbl_Cnfg_GnNomVlt1.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomFrq1.Text = languageDict("NominalFrequency")
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict("Hz")

            '' NOMINAL - 2
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict("SecondaryValues")
            ' The secondary values group repeats the primary group's keys one for one. Only the
            ' group title differs.
            Lbl_Cnfg_GnNomVlt2.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict("VPh-N")
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict("NominalVoltage")
            Lbl_Cnfg_GnNomFrq2.Text = languageDict("NominalFrequency")
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict("Hz")


            '' NOMINAL - 3
            GroupBox1.Text = languageDict("TertiaryValues")
            ' The tertiary values group uses generic designer names. Label229 and Label207 are the
            ' two voltage captions, Label223 the frequency caption, and Label224 and Label222 the
            ' units.
            Label229.Text = languageDict("NominalVoltage")
            Label224.Text = languageDict("VPh-N")
            Label207.Text = languageDict("NominalVoltage")
            Label223.Text = languageDict("NominalFrequency")
            Label222.Text = languageDict("Hz")


            ' The voltage transformer ratio and hysteresis groups each have a single caption. The
            ' hysteresis one also has a phase-to-neutral unit.
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")

            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")

            '        ----- DISPLAY VIEW -----
            TbPg_GensCnfgDsp.Text = languageDict("Display")

            ' The displayed-values group has three column headings, then one row per nominal
            ' voltage set (1, 2 and 3), each with its own key and unit label.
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

            ' The hysteresis and crank-cut rows close the displayed-values table. The crank row
            ' has no unit label set here.
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")

            '        ----- TIMERS VIEW -----
            TbPg_GensCnfgTmr.Text = languageDict("Timers")

            ' Each generator timer caption is followed by its unit label. All five units here read
            ' the "sec" entry.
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

            ' The load add delay is shown in seconds, while the add-subtract delay uses the "min"
            ' entry.
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays")
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd")
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract")
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min")

            '        ----- VOLTAGE VIEW -----
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")

            ' The voltage limits group first sets four captions in one column, then the same four
            ' keys on Label201 to Label204 for the second column. Label201 pairs with low shutdown
            ' and Label202 with high shutdown, so the number order does not follow the caption
            ' order.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")

            Label201.Text = languageDict("LowVoltageShutdown")
            Label204.Text = languageDict("LowVoltageWarning")
            Label203.Text = languageDict("HighVoltageWarning")
            Label202.Text = languageDict("HighVoltageShutdown")
            ' The unit labels mark which nominal set each column belongs to. "V1Ph-N" and
            ' "V1Ph-Ph" go with set 1, Label177 and Label142 with set 2, and Label88 and Label86
            ' with set 3.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")

            Label177.Text = languageDict("V2Ph-N")
            Label142.Text = languageDict("V2Ph-Ph")

            Label88.Text = languageDict("V3Ph-N")
            Label86.Text = languageDict("V3Ph-Ph")

            ' The voltage fail group has a single timer caption and its unit.
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")

            ' The unbalance group shows a voltage threshold, a timer in seconds and an action
            ' chosen from the combo below.
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")
            Lbl_Cnfg_GnUnbVltTmr.Text = languageDict("UnbalanceVoltageTimer")
            Lbl_Cnfg_GnUnbVltTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")

            ' The action combo needs four items: "None" at 0, "ShutDown" at 1, "LoadDump" at 2 and
            ' "Warning" at 3. The current-unbalance combo and the three service alarm-level combos
            ' repeat this exact order.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")

            '        ----- FREQUENCY VIEW -----
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")

            ' The frequency limit captions follow the voltage page's pattern, with four limits
            ' (low and high, each as shutdown and warning).
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")

            ' The "Hz-1", "Hz-2" and "Hz-3" units tag the columns for nominal sets 1, 2 and 3.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")
            Label232.Text = languageDict("Hz-2")
            Label238.Text = languageDict("Hz-3")

            ' The frequency fail timer's unit control has a _Val suffix but still receives the
            ' "sec" entry.
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")

            '        ----- CURRENT VIEW -----
            TbPg_GensCnfgCur.Text = languageDict("Current")

            ' The current transformer group has two captions, primary and secondary. The current
            ' limits follow.
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")

            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")
            ' Three over-current captions: the third uses the generic Label89. A timer, an IDMT
            ' multiplier caption and an alarm-level caption follow.
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")
            Label89.Text = languageDict("OverCurrent3")
            Lbl_Cnfg_GnOverCurTmr.Text = languageDict("OverCurrentTimer")
            Lbl_Cnfg_GnOverCurTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")

            ' The over-current alarm combo has only two items, "ShutDown" at 0 and "LoadDump" at
            ' 1. It does not share the four-item layout of the action combos.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")

            ' The current unbalance group reuses the voltage unbalance layout: threshold, timer in
            ' seconds and an action combo.
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")
            Lbl_Cnfg_GnUnbCurTmr.Text = languageDict("UnbalanceCurrentTimer")
            Lbl_Cnfg_GnUnbCurTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")

            ' These are the same four action keys in the same order as the voltage unbalance
            ' combo. Every four-item action combo therefore maps index to action the same way.
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")

            '        ----- LOAD VIEW -----
            TbPg_GensCnfgLoad.Text = languageDict("Load")

            ' The reverse power group has warning and load dump thresholds plus a timer in
            ' seconds.
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict("ReversePower")
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict("Warning")
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict("LoadDump")
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict("sec")

            ' The overload group has a limit, a timer in seconds and a separate warning-limit
            ' caption.
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict("OverLoad")
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict("Limit")
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict("Timer")
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict("OverLoadWarnLimit")

            ' The load management group has low and high limits and two delays, one in seconds and
            ' the add-subtract delay in minutes.
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")

            '        ----- MULTI LOAD MANAGEMENT VIEW -----
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")

            ' The multi load management group has two step captions and four timed phases. Each
            ' phase has its own "sec" unit label.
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

            '        ----- CIRCUIT BREAKER VIEW -----
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")

            ' The contactor block tab, its group box and the tree node share one key. The
            ' contactor timer uses seconds.
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")

            GroupBox3.Text = languageDict("Options")

            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")

            ' The breaker auxiliary alarm combo needs two items, "LoadDump" at 0 and "Warning" at
            ' 1. The mains page's matching combo uses the same pair in the same order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning")

            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")


            ' The breaker group has close pulse, open pulse and under-voltage timer captions, each
            ' with a "sec" unit. The mains contactor page repeats this layout with generic label
            ' names.
            GroupBox4.Text = languageDict("CircuitBraker")

            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")

            ' CONFIGURATION PAGE -> MAINS
            ' -------------------------------------------------------------
            '        ----- TOPOLOGY VIEW -----
            TbPg_MainsCnfgCnt.Text = languageDict("Topology")
            ' The mains topology mirrors the generator topology, with the same group caption and
            ' phase-order check box key.
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict("ConnectionType")
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict("PhaseOrderCheck")

            ' These are the same eight connection-type keys in the same positions as the generator
            ' combo. A given index means the same connection type on both pages.
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict("3Phase3Wire")
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict("3Phase4WireDelta")
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict("SinglePhase2Wire")

            '        ----- TIMERS VIEW -----
            TbPg_MainsCnfgTmr.Text = languageDict("Timers")

            ' The mains timers group has only two timers, voltage fail and frequency fail.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")

            '        ----- VOLTAGE VIEW -----
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")

            ' The mains voltage limits differ from the generator limits: the mains page has low,
            ' high and drop-out captions in place of the generator's four shutdown and warning
            ' limits.
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")

            ' Label191, Label189 and Label190 repeat low, high and drop-out for the second column.
            ' The drop-out caption there uses the shorter "DropOut" key.
            Label191.Text = languageDict("LowVoltage")
            Label189.Text = languageDict("HighVoltage")
            Label190.Text = languageDict("DropOut")

            ' The unit labels tag the columns for nominal sets 1, 2 and 3 with the same V1/V2/V3
            ' keys the generator page uses.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N")
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph")
            Label211.Text = languageDict("V2Ph-N")
            Label209.Text = languageDict("V2Ph-Ph")
            Label219.Text = languageDict("V3Ph-N")
            Label218.Text = languageDict("V3Ph-Ph")


            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail")
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer")
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec")

            '        ----- FREQUENCY VIEW -----
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")

            ' The mains frequency limits have low and high captions. Label242, Label234 and
            ' Label228 carry the per-set "Hz-1" to "Hz-3" units.
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")
            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")

            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")

            '        ----- CONTACTOR BLOCK VIEW -----
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")

            ' The mains contactor block page repeats the generator layout on generic labels.
            ' Label247 and Label246 are the timer caption and its unit.
            GroupBox2.Text = languageDict("ContactorBlock")
            Label247.Text = languageDict("ContactorTimer")
            Label246.Text = languageDict("sec")

            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options")
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel")

            ' Two items, "LoadDump" at 0 and "Warning" at 1, in the same order as the generator
            ' auxiliary alarm combo.
            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict("Warning")

            Label241.Text = languageDict("ContactorFailTmr")
            Label233.Text = languageDict("sec")

            ' In the breaker group, Label245/Label240, Label244/Label237 and Label243/Label236 are
            ' the close pulse, open pulse and under-voltage caption-and-unit pairs.
            GroupBox5.Text = languageDict("CircuitBraker")
            Label245.Text = languageDict("CBClsPls")
            Label240.Text = languageDict("sec")
            Label244.Text = languageDict("CBOpnPls")
            Label237.Text = languageDict("sec")
            Label243.Text = languageDict("UnderVoltTmr")
            Label236.Text = languageDict("sec")

            ' CONFIGURATION PAGE -> ENGINE
            ' -------------------------------------------------------------
            '        ----- OPTIONS VIEW -----
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            ' The speed group shows one nominal RPM row per set. Sets 1 and 2 use named labels,
            ' while set 3 uses Label121 with Label110 as its unit.
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed")

            Lbl_Cnfg_Rpm1.Text = languageDict("NomRPM1")
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_Rpm2.Text = languageDict("NomRPM2")
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict("Rpm")
            Label121.Text = languageDict("NomRPM3")
            Label110.Text = languageDict("Rpm")

            ' The heating group, the starts group and the heating method radio buttons each have
            ' only one or two captions. The radio buttons reuse "Timer", the general timer key.
            GrpBx_Cnfg_Eng_Heat.Text = languageDict("Heating")
            Lbl_Cnfg_HtTemp.Text = languageDict("Temperature")

            GrpBx_Cnfg_Eng_Strts.Text = languageDict("Starts")
            Lbl_Cnfg_StrtNum.Text = languageDict("Number")

            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict("HeatingMethod")
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")

            '        ----- TIMERS VIEW -----
            TbPg_EngineCnfgTmr.Text = languageDict("Timers")

            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict("Timers")

            ' The engine timer captions are listed first, and their units follow in the same
            ' order. Keeping the two lists aligned makes it easy to see which unit goes with which
            ' caption.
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

            ' Units for the timers above, in the same order. All read "sec" except the engine
            ' start delay, which reads "min".
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict("min")
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict("sec")
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict("sec")
            ' The unit control Lbl_Cnfg_PriotToTransfer_Tmr_Unt is named with "Priot", unlike its
            ' caption label, and has to be referenced exactly so.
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

            ' CONFIGURATION PAGE -> ENGINE -----> SPEED
            ' -------------------------------------------------------------
            '        ----- SPEED VIEW -----
            TbPg_EngineCnfgSpd.Text = languageDict("Speed")
            ' The speed limit group uses abbreviated keys on the named labels. Label188, Label187,
            ' Label180 and Label122 carry the longer forms of the same four limits for the second
            ' column.
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm")
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")

            Label188.Text = languageDict("ShutdownLowLimits")
            Label187.Text = languageDict("WarningLowLimits")
            Label180.Text = languageDict("WarningHighLimits")
            Label122.Text = languageDict("ShutdownHighLimits")

            ' "Rpm-1" to "Rpm-3" tag the columns for nominal sets 1 to 3, as the Hz and voltage
            ' pages do.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")

            ' The speed fail, overspeed and measurement groups follow. The measurement group's
            ' check box and pole-pair caption are its only texts.
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail")
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer")
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")

            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")

            ' CONFIGURATION PAGE -> ENGINE -----> MPU
            ' -------------------------------------------------------------
            '        ----- MPU VIEW -----
            TbPg_EngineCnfgMpu.Text = languageDict("MPU")
            ' The magnetic pickup group has a loss-of-signal check box, an alarm-level caption, a
            ' delay in seconds and a crank teeth count caption.
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")

            ' CONFIGURATION PAGE -> ENGINE -----> BATTERY
            ' -------------------------------------------------------------
            '        ----- BATTERY VIEW -----
            TbPg_EngineCnfgBat.Text = languageDict("Battery")
            ' The battery limits use the same four shutdown and warning keys as the generator
            ' voltage limits, each with the "Vdc" unit.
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

            ' The battery charge group sets a run voltage in "Vdc" and a run time in "min". The
            ' charge page follows with its own limits.
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")

            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")

            ' CONFIGURATION PAGE -> ENGINE -----> CHARGE
            ' -------------------------------------------------------------
            '        ----- CHARGE VIEW -----
            TbPg_EngineCnfgChrg.Text = languageDict("Charge")

            ' The charge voltage group has an input-connected check box and two low-voltage
            ' limits, each with a "Vdc" unit.
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")

            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")

            ' CONFIGURATION PAGE -> ENGINE -----> CRANK
            ' -------------------------------------------------------------
            '        ----- CRANK VIEW -----
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")

            ' The crank cut group lists four cut conditions. The voltage row has no unit label set
            ' here; the others get "Hz", "Rpm" and "Vdc".
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut")
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage")
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency")
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed")
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage")
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz")
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm")
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc")

            ' The crank timer and rest timer both read "sec". The crank-cut-by-oil-pressure group
            ' reuses the general "Enable" and "Delay" keys.
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank")
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer")
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer")
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec")
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")

            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")

            ' CONFIGURATION PAGE -> ENGINE -----> FUEL
            ' -------------------------------------------------------------
            '        ----- FUEL VIEW -----
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")

            ' The fuel pump group has low and high limits and a filling timer in seconds. The tank
            ' capacity uses the "Lts" unit.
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

            ' The fuel counters group has a pulse source check box, unit and pulse-volume captions
            ' on Label84 and Label87, and two combos.
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters")
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict("FuelLevCntUnit")
            Label87.Text = languageDict("FuelPulseVol")

            ' The volume unit combo needs "Liter" at 0 and "Gallon" at 1. The counter type combo
            ' needs "Filling" at 0 and "Consumption" at 1, and the order is fixed here.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")

            Lbl_FuelCntType.Text = languageDict("FuelCntType")

            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")


            ' CONFIGURATION PAGE -> ENGINE -----> COOLANT
            ' -------------------------------------------------------------
            '        ----- COOLANT VIEW -----
            TbPg_EngineCnfgCool.Text = languageDict("Coolant")

            ' The cooler and heater groups share the "Turn-On" and "Turn-Off" keys. The canopy and
            ' ambient fan groups on the next page use the same pair.
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")

            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")

            ' The fan overrun timer reads "sec", like the other timers on the engine pages.
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")


            ' CONFIGURATION PAGE -> ENGINE -----> FAN
            ' -------------------------------------------------------------
            '        ----- FAN VIEW -----
            TbPg_EngineCnfgFan.Text = languageDict("Fans")

            ' Both fan groups have only turn-on and turn-off captions. Note that
            ' Lbl_Cnfg__FnTOf_Amb has a double underscore that must be kept when referencing it.
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")

            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")

            ' CONFIGURATION PAGE -> ENGINE -----> SERVICE
            ' -------------------------------------------------------------
            '        ----- SERVICE VIEW -----
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")
            ' Each of the three service groups has hours and months captions, units in "hour" and
            ' "month", an alarm-level combo and a reset check box. Only the trailing digit changes
            ' between groups.
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1")
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto")
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto")
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel")
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour")
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month")
            ' The same four-item action order as the unbalance combos: "None" 0, "ShutDown" 1,
            ' "LoadDump" 2, "Warning" 3. Each service combo must already hold four items.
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

            ' The service options group has a single maintenance-done check box caption.
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options")
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")

            ' CONFIGURATION PAGE -> ENGINE -----> CAN
            ' -------------------------------------------------------------
            '        ----- CAN VIEW -----
            TbPg_EngineCnfgCan.Text = languageDict("CAN")
            ' The first J1939 group has an enable check box, brand and ECU type captions, a
            ' speed-check check box, the SPN and FMI mask captions and a speed toggle.
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939")
            ChckBx_CanEnb_J1939.Text = languageDict("Enable")
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand")
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType")

            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck")
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask")
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask")
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle")

            ' A second group also titled "J1939" holds the speed adjust, message delay and
            ' absolute speed captions. Two group boxes therefore share one title.
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939")
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust")
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly")
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")

            ' The air inlet and coolant groups each have warning and shutdown captions plus an
            ' alarm type combo.
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")
            ' Both alarm type combos need two items, "ShutDown" at 0 and "LoadDump" at 1. This is
            ' the same order as the over-current combo.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")

            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")

            ' CONFIGURATION PAGE -> ANALOG INPUTS
            ' -------------------------------------------------------------
            '        ----- SENDER 1 VIEW -----
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            ' Each sender page sets the same fifteen caption keys in the same order. Only the
            ' trailing digit of the control names differs, so a new caption has to be added to all
            ' three blocks.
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

            ' The four enable check boxes run low alarm, low warning, high warning, high alarm.
            ' This mirrors the shutdown-warning-warning-shutdown order of the limit pages.
            GrpBx_AlrmLvl_Snd1.Text = languageDict("Alarm-WarningLevel")
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict("LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd1.Text = languageDict("LowWarningEnable")
            ChckBx_HighWarnEnb_Snd1.Text = languageDict("HighWarningEnable")
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict("HighAlarmEnable")

            '---------------------------
            '        ----- SENDER 2 VIEW -----
            TbPg_Snd2Cnfg.Text = languageDict("Sender02")
            ' Sender 2 repeats the sender 1 block key for key, with controls suffixed Snd2.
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

            '---------------------------
            '        ----- SENDER 3 VIEW -----
            TbPg_Snd3Cnfg.Text = languageDict("Sender03")
            ' Sender 3 repeats the block again, with controls suffixed Snd3.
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

            ' CONFIGURATION PAGE -> DIGITAL INPUTS
            ' -------------------------------------------------------------
            '        ----- STANDART INPUTS (1-8) VIEW -----
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' The standard-input tab header uses the abbreviated "Std.Inputs(01-08)" key, which is
            ' different from the "StandartInputs(01-08)" key of the tree node and SCADA tab. Each
            ' must exist in the dictionary separately.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            ' Only the standard input page sets a "Switch" column caption. The four extension
            ' pages set eight captions each instead of nine.
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            '---------------------------
            '        ----- EXTENSION INPUTS (9-16) VIEW -----
            TbPg_DigINExt1Cnfg.Text = languageDict("Ext. Inputs (09-16)")
            ' The extension input tab keys contain spaces, as in "Ext. Inputs (09-16)", and must
            ' match dictionary keys including those spaces.
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            '---------------------------
            '        ----- EXTENSION INPUTS (17-24) VIEW -----
            TbPg_DigINExt2Cnfg.Text = languageDict("Ext. Inputs (17-24)")
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            '---------------------------
            '        ----- EXTENSION INPUTS (25-32) VIEW -----
            TbPg_DigINExt3Cnfg.Text = languageDict("Ext. Inputs (25-32)")
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay")

            '---------------------------
            '        ----- EXTENSION INPUTS (33-40) VIEW -----
            TbPg_DigINExt4Cnfg.Text = languageDict("Ext. Inputs (33-40)")
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay")


            ' CONFIGURATION PAGE -> DIGITAL OUTPUTS
            ' -------------------------------------------------------------
            '        ----- STANDART OUTPUTS (1-4) VIEW -----
            TbPg_DigOUTStdCnfg.Text = languageDict("Std.Outputs(01-04)")
            ' The standard output page has a single number-and-function column pair.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")

            ' CONFIGURATION PAGE -> DIGITAL OUTPUTS
            ' -------------------------------------------------------------
            '        ----- EXTENSION OUTPUTS (07-22) VIEW -----
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(07-22)")
            ' The extension output pages lay outputs out in two side-by-side columns. Each column
            ' has its own number and function captions, hence the _No1/_Fnc1 and _No2/_Fnc2
            ' controls.
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")

            ' CONFIGURATION PAGE -> DIGITAL OUTPUTS
            ' -------------------------------------------------------------
            '        ----- EXTENSION OUTPUTS (23-36) VIEW -----
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(23-36)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")

            ' CONFIGURATION PAGE -> COMMUNICATION
            ' -------------------------------------------------------------
            '        ----- BASIC VIEW -----
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")

            ' The Modbus group has an address caption and a TCP/IP port caption. The refresh timer
            ' group reads "sec".
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")

            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")

            ' The modem group has selection, connection type and baud rate captions. The selection
            ' combo below needs six items.
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")
            Lbl_Cnfg_MdmConnectionType.Text = languageDict("ModemConnectionType")

            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")


            ' Modem selection items 0 to 5 are replaced in place, so each index keeps its meaning
            ' across languages.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")

            ' The engine identity group has serial number and site captions, and latitude and
            ' longitude on Label230 and Label231.
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")


            '---------------------------
            '        ----- IP SETTINGS VIEW -----
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")

            ' The server addresses and ports each come in pairs, #1 and #2. Both port captions
            ' share the "Port" key.
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")

            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")

            '---------------------------
            '        ----- EMAIL VIEW -----
            TbPg_ComCnfgEmail.Text = languageDict("Email")

            ' The SMTP group labels port, server, account and password. Only captions change here;
            ' the text boxes holding the values are not touched.
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict("Smtp")
            Lbl_Cnfg_EMailPort.Text = languageDict("Port")
            Lbl_Cnfg_EMailServer.Text = languageDict("MailServerName")
            Lbl_Cnfg_EMailAccnt.Text = languageDict("MailAccountName")
            Lbl_Cnfg_EMailPswrd.Text = languageDict("MailAccountPassword")

            ' The e-mail group has three event check boxes and three recipient address captions,
            ' "Address1" to "Address3". These are separate keys from the "Address#1" form used for
            ' server addresses.
            GrpBx_Cnfg_Comm_EMail.Text = languageDict("Email")
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict("EmailOnIPChange")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict("EmailOnMainsChange")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict("EmailOnEngineRun/Stop")

            Lbl_Cnfg_EMailAdrs1.Text = languageDict("Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict("Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict("Address3")

            '---------------------------
            '        ----- GSM VIEW -----
            TbPg_ComCnfgGsm.Text = languageDict("GSM")

            ' The GSM enable group has eight check boxes, each with its own key. Keys containing
            ' "/", such as "SMSonEngineRun/Stop", must match exactly.
            GrpBx_Cnfg_Comm_Misc.Text = languageDict("Enable")
            ChckBx_Cnfg_GprsEnb.Text = languageDict("GPRSConnectionEnable")
            ChckBx_Cnfg_SmsEnb.Text = languageDict("SMSEnable")
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict("SMSonMainsChange")
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict("GPRStoRS485GatewayEnable")
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict("SMSCommandsEnable")
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict("SMSonIPChange")
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict("SMSonEngineRun/Stop")
            ChckBx_Cnfg_GSMLocActive.Text = languageDict("GSMLocationActive")

            ' The SIM and service centre captions, the APN fields and four SMS number captions
            ' ("No#1" to "No#4") follow.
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

            '---------------------------
            '        ----- ETHERNET VIEW -----
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")
            ' The Ethernet tab and group share one key. The enable check box reuses the general
            ' "Enable" entry.
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict("Ethernet")

            ChckBx_Cnfg_EthrntEnb.Text = languageDict("Enable")
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict("EthernettoRS485GatewayEnable")

            ' The IP address group has network IP, gateway IP and subnet mask captions. Only the
            ' captions change; the address fields are left as they are.
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict("IPAddress")
            Lbl_Cnfg_NtwIpAdr.Text = languageDict("NetworkIP")
            Lbl_Cnfg_GwyIpAdr.Text = languageDict("GatewayIP")
            Lbl_Cnfg_IpSubMsk.Text = languageDict("SubnetMask")

            ' The SNTP group repeats the paired address-and-port layout of the server settings,
            ' with the same "Address#1", "Address#2" and "Port" keys.
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict("SNTPPrmtrs")
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict("SNTPRefreshRate")
            Lbl_Cnfg_SNTPAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_SNTPAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_SNTPPort1.Text = languageDict("Port")
            Lbl_Cnfg_SNTPPort2.Text = languageDict("Port")


            '---------------------------
            '        ----- RS485RS232 VIEW -----
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")

            ' The RS485 group has an enable check box, a baud rate caption and a Modbus master
            ' check box.
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")

            TbPg_ComCnfgRS485.Text = languageDict("RS232")

            ' The RS232 group title comes from its own "RS232" key.
            GrpBx_Cnfg_Comm_RS232.Text = languageDict("RS232")

            '---------------------------
            '        ----- WIFI VIEW -----
            GrpBx_Cnfg_Comm_WIFI.Text = languageDict("Wifi")
            ' The Wi-Fi group has SSID and password captions. "Wifi Password" is a key containing
            ' a space.
            Lbl_Cnfg_SSID.Text = languageDict("SSID")
            Lbl_Cnfg_WifiPass.Text = languageDict("Wifi Password")


        Catch ex As Exception
            ' A failure is reported only when the debugging flag is True, in a message box titled
            ' with MBVariable.MsgBxPrgTitleStr that shows a location string, a blank line and the
            ' exception message. Otherwise nothing is shown or recorded here. The form then keeps
            ' new captions up to the failing step and old ones after it.
            If debugging Then MessageBox.Show("MainFrm_D300/ChangeComponentLanguage()" & vbNewLine & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
End Class
End Namespace
