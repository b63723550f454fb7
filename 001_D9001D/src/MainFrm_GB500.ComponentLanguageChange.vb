' Applies the current language to the main form. It looks up display strings in languageDict by
' fixed keys and writes them into button, menu, tab-page, tree-node, label, check-box,
' radio-button, group-box, combo-box item, chart title and grid-header texts. The single method
' runs top to bottom inside one Try block, so order matters: if one step throws, every later
' control keeps its previous text. The dictionary is read at call time, so it must already hold
' the wanted language; calling the method again after the dictionary changes re-applies all these
' texts. Errors are shown in a message box only when the debug flag is set.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is the Text, HeaderText, Title and
    ''' Items values it writes. Each value comes from languageDict with a constant key, so the
    ''' result depends only on the dictionary contents at the moment of the call, and two calls with
    ''' an unchanged dictionary write identical texts. Many keys feed several controls, so editing
    ''' one dictionary entry changes every control that uses that key in this method.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' All assignments share this one Try. A throw from any step, such as a failed key lookup
        ' or an index past the end of a node, column or item collection, jumps straight to the
        ' Catch and skips everything after it. Because of that, the buttons and menus near the top
        ' are translated even when a step deep in the configuration pages fails, while pages
        ' further down are not.
        Try

            ' The key string is the only link between a control and its caption. Changing a key
            ' here without a matching dictionary entry breaks the lookup, and the resulting
            ' exception stops the rest of the method.
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")              '"Read From Device"
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")               '"Load From File"
            ' The caption key is SaveToDevice while the control name says write-to-device;
            ' captions follow the key, so go by the key when changing wording.
            Btn_WrToDev.Text = languageDict("SaveToDevice")                 '"Save To Device"
            Btn_WrToFile.Text = languageDict("WriteToFile")                 '"Write To File"

            ' Menu captions are written straight onto the ToolStripMenuItem objects, so the new
            ' text appears when the menu is next drawn or opened without rebuilding the menu
            ' strip.
            FileToolStripMenuItem.Text = languageDict("File")               '"File"
            ExitToolStripMenuItem.Text = languageDict("Exit")               '"Exit"
            ToolsToolStripMenuItem.Text = languageDict("Tools")             '"Tools"
            ' Password protection and its two sub-items. The Enable key used here is used again
            ' for several check boxes further down (crank cut, J1939, Ethernet) and for a group
            ' box on the GSM page, so one entry labels all of them.
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")     '"Password Protection"
            EnableTlStrpMnItm.Text = languageDict("Enable")                 '"Enable"
            DisableTlStrpMnItm.Text = languageDict("Disable")               '"Disable"
            ' The remaining Tools and Help entries; each item has its own key, so adding a menu
            ' item needs a new entry here and a matching dictionary key.
            BtMdTlStrpMnItm.Text = languageDict("BootMode")                 '"Boot Mode"
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")   '"Upload Logo"
            LanguageToolStripMenuItem.Text = languageDict("Language")       '"Language"
            HelpToolStripMenuItem.Text = languageDict("Help")               '"Help"
            AboutToolStripMenuItem.Text = languageDict("About")             '"About"
            ' The key is the short form UploadLang, not the spelled-out caption, so keys do not
            ' always match the displayed wording; check the exact key when adding a translation.
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")   '"Upload Language"

            ' The two top-level tab pages: the live-data side and the configuration side. Their
            ' page contents are captioned further down in the same order.
            TbPg_ScadaMain.Text = languageDict("Scada")                     '"Scada"
            TbPg_ConfigMain.Text = languageDict("Configuration")            '"Configuration"

            ' Scada tree nodes are reached by position, not by name. Indices 0 to 12 must match
            ' the order of the tree's top-level nodes; inserting, removing or reordering a node
            ' shifts every caption after it onto the wrong node, and a tree with fewer nodes
            ' throws at the first missing index and ends the method in the Catch.
            TrVw_MainScd.Nodes(0).Text = languageDict("General")            '"General"
            ' The Mains key used here is also used for the configuration tree, the General page
            ' and the Mains Scada tab, once upper-cased with ToUpperInvariant.
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")              '"Mains"
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")         '"Generators"
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine")             '"Engine"
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs")      '"Digital Inputs"
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")     '"Digital Outputs"
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs")       '"Analog Inputs"
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics")          '"Harmonics"
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms")             '"Alarms"
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters")           '"Counters"
            ' Event log node; the same key later captions the Event Log tab page, so the tree node
            ' and its tab always read alike.
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog")          '"Event Log"
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage")          '"User Page"
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")       '"User Outputs"

            ' The configuration tree has two levels: Nodes(n) is a group and Nodes(n).Nodes(m) one
            ' of its pages. Each group gets its caption first, then its children in index order.
            ' As with the Scada tree, captions follow positions, so the child order in the
            ' designer must match the order listed here.
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")                 '"Module"
            ' Module group: nine children, indices 0 to 8. Keys such as Options and Timers appear
            ' again under the Generator, Mains and Engine groups, so one entry serves all of those
            ' nodes.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality") '"Functionality"
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")        '"Screen"
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")       '"Options"
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")        '"Timers"
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")      '"Exercise"
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")     '"Scheduler"
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery") '"Remote Battery"
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")          '"Time"
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")   '"Data Logging"

            ' Generator group: ten children, indices 0 to 9. A Generator group with fewer children
            ' throws at the first missing index and leaves the rest of the form untranslated.
            TrVw_MainConfig.Nodes(1).Text = languageDict("Generator")             '"Generator"
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict("Topology")     '"Topology"
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict("Options")      '"Options"
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict("Display")      '"Display"
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict("Timers")       '"Timers"
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict("Voltage")      '"Voltage"
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict("Frequency")    '"Frequency"
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict("Current")      '"Current"
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict("Load")         '"Load"
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict("LoadManagement") '"Load Management"
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict("ContactorBlock") '"Contactor Block"

            ' Mains group: five children, indices 0 to 4, reusing the Topology, Timers, Voltage,
            ' Frequency and ContactorBlock keys from the Generator group.
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")                   '"Mains"
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")       '"Topology"
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")         '"Timers"
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")        '"Voltage"
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")      '"Frequency"
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock") '"Contactor Block"

            ' Engine group: twelve children, indices 0 to 11, the largest group in the tree.
            TrVw_MainConfig.Nodes(3).Text = languageDict("Engine")                '"Engine"
            TrVw_MainConfig.Nodes(3).Nodes(0).Text = languageDict("Options")      '"Options"
            TrVw_MainConfig.Nodes(3).Nodes(1).Text = languageDict("Timers")       '"Timers"
            TrVw_MainConfig.Nodes(3).Nodes(2).Text = languageDict("Speed")        '"Speed"
            TrVw_MainConfig.Nodes(3).Nodes(3).Text = languageDict("MPU")          '"MPU"
            TrVw_MainConfig.Nodes(3).Nodes(4).Text = languageDict("Battery")      '"Battery"
            TrVw_MainConfig.Nodes(3).Nodes(5).Text = languageDict("Charge")       '"Charge"
            TrVw_MainConfig.Nodes(3).Nodes(6).Text = languageDict("Crank")        '"Crank"
            TrVw_MainConfig.Nodes(3).Nodes(7).Text = languageDict("Fuel")         '"Fuel"
            TrVw_MainConfig.Nodes(3).Nodes(8).Text = languageDict("Coolant")      '"Coolant"
            TrVw_MainConfig.Nodes(3).Nodes(9).Text = languageDict("Fans")         '"Fans"
            TrVw_MainConfig.Nodes(3).Nodes(10).Text = languageDict("Service")     '"Service"
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict("CAN")         '"CAN"

            ' Analog inputs: one child per sender, indices 0 to 2 for senders 01 to 03, matching
            ' the three sender configuration tabs further down.
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")          '"Analog Inputs"
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")     '"Sender 01"
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")     '"Sender 02"
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")     '"Sender 03"

            ' Five digital-input pages of eight inputs each: 5 × 8 = 40 inputs, from 01-08 up to
            ' 33-40. Keys include parentheses and hyphens and must match the dictionary entry
            ' character for character, including the spelling Standart.
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")         '"Digital Inputs"
            ' The same key captions the first inner tab of the Digital Inputs Scada page, so the
            ' tree node and that tab read alike.
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")    '"Standart Inputs (01 - 08)"
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("ExtensionInputs(09-16)")   '"Extension Inputs (09 - 16)"
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(17-24)")   '"Extension Inputs (17 - 24)"
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(25-32)")   '"Extension Inputs (25 - 32)"
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(33-40)")   '"Extension Inputs (33 - 40)"

            ' Digital outputs: three children, indices 0 to 2, standard outputs first, then two
            ' extension ranges.
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")                    '"Digital Outputs"
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(01-04)")   '"Standart Outputs (01 - 04)"
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(07-22)")  '"Extension Outputs (07 - 22)"
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(23-36)")  '"Extension Outputs (23 - 36)"

            ' Communication group: seven children, indices 0 to 6. The tab pages that match them
            ' are captioned at the end of the method, in a different order from the tree.
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")             '"Communication"
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")            '"Basic"
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")       '"IP Settings"
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")            '"Email"
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("GSM")              '"Gsm"
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("RS485RS232")       '"RS485 RS232"
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Wifi")             '"Wifi"
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("Ethernet")         '"Ethernet"

            ' General tab and the front-panel button labels. Most of these labels pass the
            ' looked-up text through ToUpperInvariant, so the dictionary can keep mixed-case
            ' entries that are reused elsewhere; for example, an entry 'Mains' shows as 'MAINS'
            ' here. Invariant casing does not depend on the PC's regional settings, so the result
            ' is the same on every machine.
            TbPg_General.Text = languageDict("General")                    '"GENERAL"
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant  '"MAINS"
            ' Genset is upper-cased here but also used unchanged for the General page caption and
            ' a CT-location radio button.
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant  '"GENSET"
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant    '"AUTO"
            ' Run_Big is not passed through ToUpperInvariant, unlike its neighbours, so this label
            ' shows the Run_Big entry exactly as stored and its casing comes from the dictionary.
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")                  '"RUN"
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant    '"STOP"
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant    '"TEST"

            ' The General page section caption uses the plain Mains entry with no colon and no
            ' upper-casing, so the panel label above and this caption come from one entry in two
            ' forms.
            Lbl_Gnrl_Mains.Text = languageDict("Mains")                                             '"MAINS:"
            ' A colon is appended after the lookup. For example, an entry 'Volts L1-N' becomes
            ' 'Volts L1-N:'. Because the punctuation is added in code, the entry itself should
            ' carry no colon, or the label shows two.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") + ":"                                                       '"Volts L1-N:"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") + ":"                                                       '"Volts L2-N:"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") + ":"                                                       '"Volts L3-N:"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"                                                     '"Volts L1-L2:"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"                                                     '"Volts L2-L3:"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"                                                     '"Volts L3-L1:"
            ' Current labels use keys named IL1-N to IL3-N even though the captions name a single
            ' phase; the key is what the dictionary must contain.
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") + ":"                                                        '"Amps L1:"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") + ":"                                                        '"Amps L2:"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") + ":"                                                        '"Amps L3:"
            ' Frequency and the four totals (active, reactive, apparent power and power factor)
            ' use short keys Freq, PTot, QTot, STot and PFTot; the Scada pages use longer keys for
            ' the same quantities, so the two pages can differ in wording.
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") + ":"                                                        '"Freq:"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") + ":"                                                       '"kW Tot:"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") + ":"                                                     '"kVar Tot:"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") + ":"                                                      '"kVA Tot:"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") + ":"                                                      '"Pf Tot:"

            ' Genset block: the same keys in the same order as the Mains block, so a phase or
            ' power caption changes on both halves of the General page at once.
            Lbl_Gnrl_Gens.Text = languageDict("Genset")                                                                    '"GENSET:"
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict("VL1-N") + ":"                                                        '"Volts L1-N:"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict("VL2-N") + ":"                                                        '"Volts L2-N:"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict("VL3-N") + ":"                                                        '"Volts L3-N:"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"                                                      '"Volts L1-L2:"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"                                                      '"Volts L2-L3:"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"                                                      '"Volts L3-L1:"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict("IL1-N") + ":"                                                         '"Amps L1:"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict("IL2-N") + ":"                                                         '"Amps L2:"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict("IL3-N") + ":"                                                         '"Amps L3:"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict("Freq") + ":"                                                         '"Freq:"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict("PTot") + ":"                                                        '"kW Tot:"
            ' The control name spells kVar with a lower-case r, unlike the Mains block's kVAr; the
            ' caption comes from the same QTot key either way.
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict("QTot") + ":"                                                      '"kVar Tot:"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict("STot") + ":"                                                       '"kVA Tot:"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict("PFTot") + ":"                                                       '"Pf Tot:"

            ' Engine section caption. The Engine key also captions a Scada tree node, a
            ' configuration tree group, the Engine Scada tab and a communication group box.
            Lbl_Gnrl_Engn.Text = languageDict("Engine")                           '"ENGINE:"
            ' BatteryVoltage, EngineSpeed, OilPressure and FuelLevel are looked up again without a
            ' colon for the Engine Scada page and the event-log headers, so each entry must read
            ' correctly both with and without the appended colon.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") + ":"       '"Battery Voltage:"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") + ":"        '"Engine Speed:"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") + ":"     '"Oil Pressure:"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") + ":"       '"Engine Temp:"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") + ":"          '"Oil Temp:"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") + ":"           '"Fuel Level:"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") + ":"           '"Run Hours:"
            ' A generator energy label captioned inside the engine block; its position in the
            ' sequence only decides how far the method must get before this label is translated.
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") + ":"           '"Total kWh:"
            ' Hours and days left to three engine services, with short keys such as HrstoEngSrv1.
            ' The Counters page uses the longer HoursToEngineService1 family for the same
            ' counters, so each page has its own wording.
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") + ":"      '"Hrs.to Eng.Srv.1:"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") + ":"      '"Day to Eng.Srv.1:"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") + ":"      '"Hrs.to Eng.Srv.2:"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") + ":"      '"Day to Eng.Srv.2:"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") + ":"      '"Hrs.to Eng.Srv.3:"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") + ":"      '"Day to Eng.Srv.3:"

            ' Last caption of the General page; everything below belongs to the individual Scada
            ' pages.
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")                            '"ALARMS:"


            ' ********************************************************** '
            '                         SCADA PAGES                          '
            ' ********************************************************** '
            ' *** MAINS Page Lables ***  '
            TbPg_MainsScd.Text = languageDict("Mains")                                  '"MAINS"
            ' Mains Scada page: captions for the four measurement groups and their value rows. The
            ' Total key is given to four value labels (kW, kVAr, kVA and Pf) because the group
            ' caption above each one already names the quantity.
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")            '"Phase To Neutral Voltages"
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")             '"Phase To Phase Voltages"
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")                           '"Currents"
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")      '"Frequency/Neutral Current"
            ' The Frequency key is shared with the configuration tree and the Frequency
            ' configuration tabs, while the General page uses the shorter Freq key.
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")                        '"Frequency"
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")                    '"Neutral Curr."
            ' The power group captions carry the symbol in the key itself, e.g. ActivePower(P);
            ' the parentheses are part of the key and must appear in the dictionary entry name.
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")                      '"Active Power (P)"
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")                           '"Total"
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")                    '"Reactive Power (Q)"
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")                         '"Total"
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")                    '"Apparent Power (S)"
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")                          '"Total"
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")                        '"Power Factor"
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")                           '"Total"

            ' *** GENERATORS Page Lables ***  '
            TbPg_GenScd.Text = languageDict("Generators")                             '"GENERATORS"
            ' Generators Scada page: exactly the same keys in the same order as the Mains Scada
            ' page, so matching labels on the two pages read identically.
            Lbl_Gen_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")            '"Phase To Neutral Voltages"
            Lbl_Gen_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")             '"Phase To Phase Voltages"
            Lbl_Gen_Cap_Cur.Text = languageDict("Currents")                           '"Currents"
            Lbl_Gen_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")       '"Frequency/Neutral Current"
            Lbl_Gen_Nm_Hz_NA.Text = languageDict("Frequency")                         '"Frequency"
            Lbl_Gen_Nm_A_NCur.Text = languageDict("NeutralCurr.")                     '"Neutral Curr."
            ' As on the Mains page, the four Total value labels follow their group captions for
            ' active, reactive, apparent power and power factor.
            Lbl_Gen_Cap_P.Text = languageDict("ActivePower(P)")                       '"Active Power (P)"
            Lbl_Gen_Nm_kW_Tot.Text = languageDict("Total")                            '"Total"
            Lbl_Gen_Cap_Q.Text = languageDict("ReactivePower(Q)")                     '"Reactive Power (Q)"
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict("Total")                          '"Total"
            Lbl_Gen_Cap_S.Text = languageDict("ApparentPower(S)")                     '"Apparent Power (S)"
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict("Total")                           '"Total"
            Lbl_Gen_Cap_Pf.Text = languageDict("PowerFactor")                         '"Power Factor"
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict("Total")                            '"Total"

            ' *** ENGINE Page Lables ***  '
            TbPg_EngineScd.Text = languageDict("Engine")                                 '"ENGINE"
            ' Engine Scada page: same quantities as the General page engine block but without the
            ' appended colon, and with the longer temperature keys EngineTemperature and
            ' OilTemperature instead of EngineTemp and OilTemp.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage")                    '"Battery Voltage"
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage")                    '"Charge Voltage"
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed")                     '"Engine Speed"
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature")              '"Engine Temperature"
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure")                     '"Oil Pressure"
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature")                 '"Oil Temperature"
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel")                        '"Fuel Level"
            ' CanopyTemperature is also used as an event-log column header, so the grid and this
            ' page share one entry.
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature")              '"Canopy Temperature"

            ' *** DIGITAL INPUTS Page Lables ***  '
            TbPg_DigINScd.Text = languageDict("DigitalInputs")            '"DIGITAL INPUTS"
            ' Inner tabs of the digital-inputs Scada page. TabPage1 to TabPage5 get the same keys
            ' as the Digital Inputs tree children, in the same order, so TabPage1 holds inputs
            ' 01-08 and TabPage5 inputs 33-40.
            TabPage1.Text = languageDict("StandartInputs(01-08)")         '"Standart Inputs (01-08)"
            TabPage2.Text = languageDict("ExtensionInputs(09-16)")        '"Extension Inputs (09-16)"
            TabPage3.Text = languageDict("ExtensionInputs(17-24)")        '"Extension Inputs (17-24)"
            TabPage4.Text = languageDict("ExtensionInputs(25-32)")        '"Extension Inputs (25-32)"
            TabPage5.Text = languageDict("ExtensionInputs(33-40)")        '"Extension Inputs (33-40)"

            ' Column headings: Label81 is the number, Label80 the function name and Label79 the
            ' state column; the numbering of these names runs opposite to their captions' order.
            Label81.Text = languageDict("InputNumber")                    '"Input Number"
            Label80.Text = languageDict("FunctionName")                   '"Function Name"
            Label79.Text = languageDict("State")                          '"State"
            ' The function labels get the generic DigitalInput caption. In this method only the
            ' labels for inputs 1 to 8 receive it; nothing here sets function labels for the
            ' extension ranges.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput")           '"Digital Input"
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput")           '"Digital Input"

            ' *** DIGITAL OUTPUTS Page Lables ***  '
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")          '"DIGITAL OUTPUTS"
            ' Inner tabs of the digital-outputs Scada page. Their order here does not follow the
            ' numbers in the names: TabPage7 takes the standard outputs, TabPage6 the first
            ' extension range and TabPage8 the second.
            TabPage7.Text = languageDict("StandartOutputs(01-04)")        '"Standart Outputs (01-04)"
            TabPage6.Text = languageDict("ExtensionOutputs(05-22)")       '"Extension Outputs (05-22)"
            TabPage8.Text = languageDict("Extension Outputs(23-36)")      '"Extension Outputs (23-36)"

            ' Column headings for the output table: Label347 number, Label346 function name,
            ' Label345 state, reusing the FunctionName and State keys from the input table.
            Label347.Text = languageDict("OutputNumber")                  '"Output Number"
            Label346.Text = languageDict("FunctionName")                  '"Function Name"
            Label345.Text = languageDict("State")                         '"State"
            ' Four output function labels, one per standard output 01 to 04, all starting from the
            ' generic DigitalOutput caption.
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput")         '"Digital Output"
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput")         '"Digital Output"
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput")         '"Digital Output"
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput")         '"Digital Output"

            ' *** ANALOG INPUTS Page Lables ***  '
            TbPg_AnINScd.Text = languageDict("AnalogInputs")              '"ANALOG INPUTS"

            ' Analog Inputs Scada page headings. Two separate value columns both take the Value
            ' key, which is also used on the Counters and User pages.
            Lbl_AnIN_Cap_No.Text = languageDict("Input")                  '"Input"
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")              '"Function"
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")                 '"Value"
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")                '"Value"
            ' One generic InputFunction caption for each of the three analog inputs, matching the
            ' three senders in the configuration tree.
            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")         '"Input Function"
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")         '"Input Function"
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")         '"Input Function"

            ' *** HARMONICS Page Lables ***  '
            TbPg_HarmScd.Text = languageDict("Harmonics")                 '"HARMONICS"

            ' Harmonics page: the channel heading and the channel-selection caption.
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")               '"Channel"
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")       '"Harmonic Channel Selection"

            ' Chart captions. Titles.Item(0) is the chart's first title and ChartAreas(0) its
            ' first chart area, so THDChart needs at least one of each; an empty collection throws
            ' here and the rest of the method is skipped. Only the X-axis title is localized;
            ' Y-axis titles are left as they are.
            Me.THDChart.Titles.Item(0).Text = languageDict("HarmonicChannel")        '"Harmonic Channel"
            Me.THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion") '"Harmonic Distortion"

            ' Same pattern for the oscilloscope chart: first title and first chart area's X-axis
            ' title, the axis being labelled in milliseconds through the millisecond key.
            Me.ScopeChart.Titles.Item(0).Text = languageDict("ScopeMeter")                '"Scope Meter"
            Me.ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")         '"millisecond(ms)"

            ' *** ALARMS Page Lables ***  '
            TbPg_AlarmScd.Text = languageDict("Alarms")                '"ALARMS"

            ' The three alarm classes. The same three keys, ShutDown, LoadDump and Warning,
            ' reappear as combo-box items and event-log check boxes on the configuration pages.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")        '"Shut Down"
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump")        '"Load Dump"
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")           '"Warning"

            ' *** COUNTERS Page Lables ***  '
            TbPg_CntrsScd.Text = languageDict("Counters")              '"COUNTERS"

            ' Counters page headings. The Counters key is used here both for the tab page and for
            ' the column heading, and again for the fuel counters group box.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")                                      '"No"
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")                               '"Counters"
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")                                  '"Value"
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")                                  '"Reset"
            ' One caption per counter row; each row pairs with a reset or set button captioned
            ' further down.
            Lbl_Cntrs_GensRun_Str.Text = languageDict("GeneratorRuns")                      '"Generator Runs"
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict("GeneratorCranks")                   '"Generator Cranks"
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict("GeneratorOnLoad")             '"Generator On Load"
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours")                    '"Engine Run Hours"
            ' Generator energy counters: active power, then reactive power split into inductive
            ' and capacitive; the parentheses are part of the keys.
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict("GeneratorTotalActivePower")         '"Generator Total Active Power"
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict("GeneratorTotalReactivePower(Inductive)")         '"Generator Total Reactive Power (Inductive)"
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict("GeneratorTotalReactivePower(Capacitive)")         '"Generator Total Reactive Power (Capacitive)"
            ' Service counters in hours and days for services 1 to 3, six rows in all.
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict("HoursToEngineService1")          '"Hours to Engine Service 1"
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict("DaysToEngineService1")          '"Days to Engine Service 1"
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict("HoursToEngineService2")          '"Hours to Engine Service 2"
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict("DaysToEngineService2")          '"Days to Engine Service 2"
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict("HoursToEngineService3")          '"Hours to Engine Service 3"
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict("DaysToEngineService3")          '"Days to Engine Service 3"
            ' Mains energy counters: total kWh and total kVArh split into inductive and
            ' capacitive, then exported kWh.
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh")                '"Mains Total KWh"
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)")   '"Mains Total KVArh (Ind)"
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)")   '"Mains Total KVArh (Cap) "
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict("ExportedKWh")               '"Exported KWh"
            ' Fuel counters: filling count and consumption.
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict("FuelFillingCnt")                 '"Fuel Filling Cnt"
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict("FuelConsumption")            '"Fuel Consumption"

            ' Counter reset buttons. Five buttons share the CounterReset key, while the three
            ' service buttons each have their own key so the caption names the service number.
            Btn_Rst_GenRun.Text = languageDict("CounterReset")                             '"Counter Reset"
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset")                            '"Counter Reset"
            ' Buttons that set a counter to a chosen value use Set... keys; the engine-run-hours
            ' button name is in lower-case style but is captioned the same way as the others.
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours")              '"Set Engine Run Hours.."
            Btn_Rst_GenkW.Text = languageDict("CounterReset")                              '"Counter Reset"
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset")                           '"Counter Reset"
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset")                           '"Counter Reset"
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset")                  '"Service-1 Counters Reset"
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset")                  '"Service-2 Counters Reset"
            ' The service-3 button name says Hrs3 while its siblings say Srv1 and Srv2; the
            ' caption comes from the Service-3CountersReset key regardless.
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset")                  '"Service-3 Counters Reset"
            ' Set buttons for mains and exported energy; the key strings contain dots and
            ' parentheses, e.g. SetM.Tot.KVArh(Ind), and must be matched exactly.
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh")                   '"Set Mains Total KWh.."
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)")           '"Set M.Tot.KVArh(Ind).."
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)")           '"Set M.Tot.KVArh(Cap).."
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh")                           '"Set Exp.KWh.."
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt")                    '"Set Fuel Filling Cnt.."
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt")            '"Set Fuel Consumption Cnt.."
            ' One button clears all counters; the remaining counter buttons are captioned above.
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")                       '"All Counters Reset"

            ' *** EVENT LOG Page Lables ***  '
            TbPg_EvntLogScd.Text = languageDict("EventLog")                                   ' Event Log
            ' The event log buttons reuse the main buttons' ReadFromDevice and WriteToFile keys,
            ' so these two pairs of captions always match.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")                          ' "Read From Device"
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")                       ' "Write To File"

            ' Event grid headers are addressed by column position, up to index 26. The position
            ' order must match the grid's column collection; a grid with fewer columns throws at
            ' the first missing index. Only HeaderText changes; column names and the data they
            ' hold are untouched.
            DtGrdVw_Event.Columns(0).HeaderText = languageDict("EventNo")                    'Event No
            DtGrdVw_Event.Columns(1).HeaderText = languageDict("Event")                      'Event
            DtGrdVw_Event.Columns(2).HeaderText = languageDict("Date-Time")                  'Date-Time
            DtGrdVw_Event.Columns(3).HeaderText = languageDict("Mode")                       'Mode
            DtGrdVw_Event.Columns(4).HeaderText = languageDict("State")                      'State
            ' Several keys end in a period, such as MainsFreq. and GensetFreq.; the period belongs
            ' to the key, not only to the caption.
            DtGrdVw_Event.Columns(5).HeaderText = languageDict("MainsVoltage")               'Mains Voltage
            DtGrdVw_Event.Columns(6).HeaderText = languageDict("MainsFreq.")                 'Mains Freq.
            DtGrdVw_Event.Columns(7).HeaderText = languageDict("GensetVoltage")              'Genset Voltage
            DtGrdVw_Event.Columns(8).HeaderText = languageDict("GensetCurrent")              'Genset Current
            DtGrdVw_Event.Columns(9).HeaderText = languageDict("GensetFreq.")                'Genset Freq.
            ' Abbreviated keys with internal dots, e.g. GensetTot.Act.Pow.; each dot must appear
            ' in the dictionary entry name.
            DtGrdVw_Event.Columns(10).HeaderText = languageDict("GensetTot.Act.Pow.")        'Genset Tot.Act.Pow.
            DtGrdVw_Event.Columns(11).HeaderText = languageDict("GensetTot.Pf")              'Genset Tot.Pf
            DtGrdVw_Event.Columns(12).HeaderText = languageDict("OilPressure")               'Oil Pressure
            DtGrdVw_Event.Columns(13).HeaderText = languageDict("EngineTemperature")         'Engine Temperature
            DtGrdVw_Event.Columns(14).HeaderText = languageDict("FuelLevel")                 'Fuel Level
            DtGrdVw_Event.Columns(15).HeaderText = languageDict("OilTemperature")            'Oil Temperature
            DtGrdVw_Event.Columns(16).HeaderText = languageDict("CanopyTemperature")         'Canopy Temperature
            DtGrdVw_Event.Columns(17).HeaderText = languageDict("AmbientTemperature")        'Ambient Temperature
            ' Engine, battery and charge measurements; the keys EngineSpeed, BatteryVoltage and
            ' ChargeVoltage are shared with the Engine Scada page.
            DtGrdVw_Event.Columns(18).HeaderText = languageDict("EngineSpeed")                '"Engine speed"
            DtGrdVw_Event.Columns(HarmChnIxMax).HeaderText = languageDict("BatteryVoltage")  '"Battery voltage"
            DtGrdVw_Event.Columns(20).HeaderText = languageDict("ChargeVoltage")             '"Charge voltage"
            DtGrdVw_Event.Columns(21).HeaderText = languageDict("EngineHours")               '"Engine Hours"
            ' Air filter, ambient air and exhaust headers; AirFilterDiff.Pressure again carries a
            ' dot inside the key.
            DtGrdVw_Event.Columns(22).HeaderText = languageDict("AirFilterDiff.Pressure")    '"Air filter diff.pressure"
            DtGrdVw_Event.Columns(23).HeaderText = languageDict("AmbientAirTemperature")     '"Ambient air temperature"
            DtGrdVw_Event.Columns(24).HeaderText = languageDict("ExhaustGasTemperature")     '"Exhausts gas temperature" 
            ' The last two columns hold the diagnostic codes, captioned from the Spn and Fmi keys.
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn")                       '"SPN"
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi")                       ' "FMI"

            ' *** User PAGE Page Lables ***  '
            TbPg_UsrPgScd.Text = languageDict("UserPage")                                     ' User Page
            ' User page headings: number, parameter name and value, reusing the No and Value keys
            ' from the Counters page.
            Lbl_UsrPg_Cap_No.Text = languageDict("No")                                       ' No
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters")                              ' Parameters
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value")                                   ' Value

            ' *** User OUTPUT Page Lables ***  '
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")                         ' User Outputs
            ' User outputs table headings: Label76 the output name column, Label77 the control
            ' column.
            Label76.Text = languageDict("OutputName")                                     ' Output Name
            Label77.Text = languageDict("Control")                                        ' Control
            ' A fixed number is appended to one shared caption; for example, an entry 'User
            ' Outputs' gives 'User Outputs 1' here and 'User Outputs 4' three lines below. The
            ' number and its leading space come from code, so the dictionary holds only the text
            ' part.
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") + " 1"                   ' User Outputs 1
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") + " 2"                   ' User Outputs 2
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") + " 3"                   ' User Outputs 3
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") + " 4"                   ' User Outputs 4
            ' All four toggle buttons use the ON/OFF key, whose slash is part of the key.
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")                               ' "ON / OFF"
            Btn_UserOutputs_2.Text = languageDict("ON/OFF")                               ' "ON / OFF"
            Btn_UserOutputs_3.Text = languageDict("ON/OFF")                               ' "ON / OFF"
            Btn_UserOutputs_4.Text = languageDict("ON/OFF")                               ' "ON / OFF"

            ' ********************************************************** '
            '                       CONFIGURATION PAGES                    '
            ' ********************************************************** '

            ' *** Functionality Configuration Page Lables ***  '
            TbPg_DevCnfgFnct.Text = languageDict("Functionality")                         ' Functionality
            ' Functionality configuration page. The Functionality key captions the tree child,
            ' this tab page and the label inside the group box.
            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction")                   ' Device Function
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality")                     ' Functionality
            ' Two mode check boxes; only their captions change here, not their checked state.
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly")               ' Engine Control Only
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode")                    ' Annunciator Mode
            ' CT location group: the two radio buttons reuse the Genset and Load keys from
            ' elsewhere on the form.
            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation")                       ' CT Location
            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset")                          ' Genset
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load")                            ' Load
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection")               ' Reverse CT Direction
            ' The key is spelled CTSeconder; the dictionary entry must use that spelling even
            ' though the caption reads Secondary.
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder")                           ' CT Secondary
            ' The Miscellaneous key is shared with the Options page and the GSM page group boxes.
            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous")                  ' Miscellaneous
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup")                   ' Emergency Backup
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable")               ' Remote Control Enable
            ChckBx_Cnfg_RmtLckEn.Text = languageDict("RemoteLockEnable")                  ' Remote Lock Enable

            ' *** Screen Configuration Page Lables ***  '
            TbPg_DevCnfgScr.Text = languageDict("Screen")                                 ' Screen
            ' The Screen key captions the tree child, this tab page and both screen group boxes.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")                            ' Screen
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")                         ' LCD Contrast
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer")                 ' Screen Scroll Timer
            ' Unit labels use short keys such as sec and min; since dozens of unit labels share
            ' them, one dictionary entry sets the unit text across the whole configuration side.
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec")                           ' sec
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")                ' Backlight Off Timer
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min")                        ' min
            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")                            ' Screen
            ' Genset default display label and language label; their combo-box items are replaced
            ' just below.
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")                ' Genset Default Display
            Lbl_Cnfg_Lng.Text = languageDict("Language")                                  ' Language
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable")             ' Status Prompts Enable
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens")                ' Stop Status Screens
            ' Combo items are replaced in place by index through Items(i) instead of being cleared
            ' and re-added, so the list keeps its length and each index keeps its meaning: 0 is
            ' Volts through 4 is Average regardless of language. The combo must already hold at
            ' least five items, or the index throws.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts")                         ' Volts
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")                       ' Amps/Hz
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")                         ' kw/Pf
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")                     ' kVA/kVAr
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")                        ' Average
            ' Language combo: index 0 English, index 1 Local. Even the English item is looked up,
            ' so its caption is shown in the current language.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")                ' English
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")                                ' Local
            ' RTC adjustment group and its coefficient label.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")                   '"RTC Clock Adjust"
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")                           '"Coefficient"

            ' *** Options Configuration Page Lables ***  '
            TbPg_DevCnfgOpt.Text = languageDict("Options")                                  ' Options
            ' Options configuration page, miscellaneous group with eight check boxes.
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")                   ' Miscellaneous
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")            ' Warning Before Start
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")         ' Delayed SimulateMains
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")              ' Latch All Warnings
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")     ' Oil Pressure Switch Priority
            ' Two check-box keys end in a period (EnableUnitNotTestedWrn. and
            ' EnableAutoNotReadyWrn.), and the period is part of the key.
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")              ' Check Unit Not Tested
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")                       '"Open With Last Mode"
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")                  ' Check Auto Not Ready
            ' The key DisStopOnLdd is an abbreviation; the caption it stands for comes from the
            ' dictionary.
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")        '"Disable Stop On Load Dump"

            ' Event log enable group: twelve check boxes, one per kind of logged event, reusing
            ' ShutDown, LoadDump and Warning from the alarm captions.
            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict("EventLogsEnable")           '"Event Logs Enable"
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict("PGMEntrance")              ' "PGM Entrance"
            ChckBx_Cnfg_EvntPrdc.Text = languageDict("Periodic")                   ' "Periodic"
            ChckBx_Cnfg_EvntMdChng.Text = languageDict("ModeChange")               ' "Mode Change"
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict("ShutDown")                 ' "Shut Down"
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict("LoadDump")                  ' "Load Dump"
            ChckBx_Cnfg_EvntWrn.Text = languageDict("Warning")                     ' "Warning"
            ChckBx_Cnfg_EvntMnFail.Text = languageDict("MainsFail")                ' "Mains Fail"
            ChckBx_Cnfg_EvntEngStr.Text = languageDict("EngineStarted")            ' "Engine Started"
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict("GensetOnLoad")            ' "Genset On Load"
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict("MainsRestore")             ' "Mains Restore"
            ChckBx_Cnfg_EvntEngStp.Text = languageDict("EngineStopped")            ' "Engine Stopped"
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict("GensetOffLoad")           ' "Genset Off Load"

            ' *** Timers Configuration Page Lables ***  '
            TbPg_DevCnfgTmr.Text = languageDict("Timers")                          ' "Timers"
            ' Timers configuration page: alarm timers with their unit labels, one caption and one
            ' unit per timer.
            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict("AlarmTimers")               ' "Alarm Timers"
            ' The key is spelled InternittentAlarmRelay and must match that spelling in the
            ' dictionary.
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict("InternittentAlarmRelay")    ' "Internittent Alarm Relay"
            Lbl_Cnfg_FltHldOf.Text = languageDict("FaultHoldOff")                    ' "Fault Hold Off"
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict("sec")                        ' "sec"
            Lbl_Cnfg_AlrmRly.Text = languageDict("AlarmRelay")                       ' "Alarm Relay"
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict("sec")                        ' "sec"
            ' Flashing relay on and off times are both in minutes, unlike the fault hold-off and
            ' alarm relay timers in seconds.
            Lbl_Cnfg_FlshRlyOn.Text = languageDict("FlashingRelayOn")                ' "Flashing Relay On"
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict("min")                       ' "min"
            Lbl_Cnfg_FlshRlyOff.Text = languageDict("FlashingRelayOff")              ' "Flashing Relay Off"
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict("min")                      ' "min"
            ' Dual group box and its check box.
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual") '"Dual"
            ' Trailing spaces are appended after the looked-up text, so the check box text is
            ' always longer than the translated phrase; any layout that depends on the text width
            ' sees the padded length.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") + "          "

            ' *** Exercise Configuration Page Lables ***  '
            TbPg_DevCnfgExc.Text = languageDict("Exercise")                           ' Exercise
            ' Exercise configuration page: settings group with enable and on-load check boxes and
            ' labels for period, week, day, start time and duration.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")                       ' Settings
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")                       ' Enabled
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad")                        ' OnLoad
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")                           ' Period
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")                              ' Week
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")                               ' Day
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")                        ' Start Time
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")                         ' Duration

            ' Period combo: index 0 Weekly, index 1 Monthly; at least two items must already
            ' exist.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")                       '"Weekly"
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")                       '"Monthly"

            ' Seven week combos, Wk1 to Wk7, each get the same four items in place: index 0 is
            ' week 1 through index 3 week 4. That is 7 × 4 = 28 assignments, and each combo needs
            ' at least four items.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Second week combo; identical items, since every combo owns its own item list.
            CmbBx_Cnfg_MdExrWk2.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk2.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk2.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk2.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Third week combo.
            CmbBx_Cnfg_MdExrWk3.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk3.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk3.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk3.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Fourth week combo.
            CmbBx_Cnfg_MdExrWk4.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk4.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk4.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk4.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Fifth week combo.
            CmbBx_Cnfg_MdExrWk5.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk5.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk5.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk5.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Sixth week combo.
            CmbBx_Cnfg_MdExrWk6.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk6.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk6.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk6.Items(3) = languageDict("4.Week")                         ' "4.Week"
            ' Seventh and last week combo, pairing with the seventh day combo below.
            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict("1.Week")                          '"1.Week"
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict("2.Week")                         ' "2.Week"
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict("3.Week")                         ' "3.Week"
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict("4.Week")                         ' "4.Week"

            ' Day combos: index 0 is Monday through index 6 Sunday, so a stored index counts from
            ' Monday. Seven combos times seven days gives 7 × 7 = 49 in-place replacements, and
            ' each combo needs at least seven items.
            CmbBx_Cnfg_MdExrDay1.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay1.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay1.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay1.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay1.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay1.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay1.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Second day combo, same order Monday to Sunday.
            CmbBx_Cnfg_MdExrDay2.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay2.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay2.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay2.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay2.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay2.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay2.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Third day combo.
            CmbBx_Cnfg_MdExrDay3.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay3.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay3.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay3.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay3.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay3.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay3.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Fourth day combo.
            CmbBx_Cnfg_MdExrDay4.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay4.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay4.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay4.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay4.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay4.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay4.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Fifth day combo.
            CmbBx_Cnfg_MdExrDay5.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay5.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay5.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay5.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay5.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay5.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay5.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Sixth day combo.
            CmbBx_Cnfg_MdExrDay6.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay6.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay6.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay6.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay6.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay6.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay6.Items(6) = languageDict("Sunday")                         ' "Sunday"
            ' Seventh day combo, last of the exercise block.
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")                         '"Monday"
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")                        ' "Tuesday"
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")                      ' "Wednesday"
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")                       ' "Thursday"
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")                        ' "Friday"
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")                       ' "Saturday"
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")                         ' "Sunday"

            ' *** Scheduler Configuration Page Lables ***  '
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler")                 ' Scheduler
            ' Scheduler page: weekly schedule group and one label per weekday, reusing the same
            ' day keys as the exercise combos.
            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule")        ' Weekly Schedule
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday")                 ' Monday
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday")                ' Tuesday
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday")              ' Wednesday
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday")               ' Thursday
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday")                 ' Friday
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday")               ' Saturday
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday")                 ' Sunday
            ' Each weekday has two buttons, 7 × 2 = 14 in all. The buttons named AllOn are
            ' captioned with the AllAuto key, so caption and control name differ; go by the key
            ' when changing wording.
            Btn_Schdl_MonAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_MonAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_TueAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_TueAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_WedAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_WedAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_ThuAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_ThuAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_FriAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_FriAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_SatAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_SatAllOff.Text = languageDict("AllOff")                 ' All Off
            Btn_Schdl_SunAllOn.Text = languageDict("AllAuto")                 ' All Auto
            Btn_Schdl_SunAllOff.Text = languageDict("AllOff")                 ' All Off

            ' *** Remote Battery Charging Page Lables ***  '
            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery")               ' Remote Battery
            ' Remote battery page. Label4, Label5 and Label2 carry the charge voltage, charge
            ' timer and discharge limit captions; their generic names do not follow this order.
            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery")                  '"Remote Battery"
            Label4.Text = languageDict("ChargeVoltage")                                '"Charge Voltage"
            Label5.Text = languageDict("ChargeTmr")                                    '"Charge Timer"
            Label2.Text = languageDict("DischargeLmt")                                 '"Discharge Limit"


            ' *** Time Configuration Page Lables ***  '
            TbPg_DevCnfgTime.Text = languageDict("Time")                                                  ' Time
            ' Time configuration page: device time adjust group, the PC-time and user-time radio
            ' buttons and the Set button.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")                                ' Device Time Adjust
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")                                              ' PC Time
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")                                           ' User Time
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")                                          ' Set
            ' Two lookups are joined by a single space; for example, entries 'Local' and 'Time'
            ' give 'Local Time'. The word order is fixed in code, so the dictionary cannot reverse
            ' it for a language that needs the words the other way round.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") + " " + languageDict("Time")   ' Local Time
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")                                      ' Local Time Zone
            ' Local time zone and its hour unit; the hour key is also used for the service hour
            ' units on the Engine service page.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")                                             ' hour

            ' *** Data Logging Configuration Page Lables ***  '
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")                                           ' Data Logging
            ' Data logging page: tab and group box share the DataLogging key; the period unit is
            ' seconds.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")                                       ' Data Logging
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")                                           ' Period
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")                                          ' sec


            ' ********************************************************** '
            '        GENERATOR CONFIGURATION PAGES                         '
            ' ********************************************************** '

            ' *** Generator Topology Configuration Page Lables ***  '
            TbPg_GensCnfgCnt.Text = languageDict("Topology")                            ' Topology
            ' Generator topology page: connection type group and phase-order check box.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")                ' Connection Type
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck")             ' Phase Order Check
            ' Connection type combo: eight items, index 0 to 7. The Mains topology combo uses the
            ' same keys in the same order, so a given index means the same wiring on both pages.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")                        '"2Phase 3Wire (L1 - L2)"
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")                        '"2Phase 3Wire (L1 - L3)"
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire")                             '"3Phase 3Wire"
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")                      ' 3Phase 3Wire (L1-L2)CT
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")                      ' 3Phase 3Wire (L1-L3)CT
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar")                         '"3Phase 4Wire Star"
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta")                        '"3Phase 4Wire Delta"
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire")                        '"Single Phase 2Wire"

            ' *** Generator Options Configuration Page Lables ***  '
            TbPg_GensCnfgOpt.Text = languageDict("Options")                               ' Options
            ' Generator options page: three sets of nominal values (primary, secondary, tertiary),
            ' each with voltage, phase-to-phase voltage and frequency labels and their units.
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict("PrimaryValues")                    ' Primary Values
            Lbl_Cnfg_GnNomVlt1.Text = languageDict("NominalVoltage")                    ' Nominal Voltage
            ' The VPh-N unit key is shared by many unit labels across the generator options and
            ' display pages.
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict("VPh-N")                            '"Vph-n"
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict("NominalVoltage")                '"Nominal Voltage"
            Lbl_Cnfg_GnNomFrq1.Text = languageDict("NominalFrequency")                  ' Nominal Frequency
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict("Hz")                                 '"Hz"
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict("SecondaryValues")                 ' Secondary Values
            Lbl_Cnfg_GnNomVlt2.Text = languageDict("NominalVoltage")                    ' Nominal Voltage
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict("VPh-N")                           '"Vph-n"
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict("NominalVoltage")                '"Nominal Voltage"
            Lbl_Cnfg_GnNomFrq2.Text = languageDict("NominalFrequency")                  ' Nominal Frequency
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict("Hz")                                 '"Hz"
            ' Tertiary set: GroupBox1 and Label229, Label224, Label207, Label223, Label222 mirror
            ' the primary and secondary labels in the same order of captions.
            GroupBox1.Text = languageDict("TertiaryValues")                           '"Tertiary Values"
            Label229.Text = languageDict("NominalVoltage")                   '"Nominal Voltage"
            Label224.Text = languageDict("VPh-N")                           '"Vph-n"
            Label207.Text = languageDict("NominalVoltage")                   '"Nominal Voltage"
            Label223.Text = languageDict("NominalFrequency")                      '"Nominal Frequency"
            Label222.Text = languageDict("Hz")                               '"Hz"
            ' Voltage transformer group with its ratio label, then the hysteresis group with
            ' voltage and unit.
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")            '"Voltage Transformer"
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")                        ' Ratio
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis")                          ' Hysteresis
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage")                            ' Voltage
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N")                              '"Vph-n"

            ' *** Generator DISPLAY Configuration Page Lables ***  '
            TbPg_GensCnfgDsp.Text = languageDict("Display")                                             ' Display
            ' Generator display page: column captions for parameter values, transformer ratio and
            ' displayed values.
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues")                            ' Displayed Values
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values")                                  ' Param. Values
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio")                            '"Voltage XFMR Ratio"
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues")                               ' Displayed Values
            ' Nominal voltages 1 to 3 each with a VPh-N unit; the third pair uses Label116 and
            ' Label115.
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1")                                    '"Nominal Voltage-1"
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N")                           '"Vph-n"
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2")                                    '"Nominal Voltage-2"
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N")                           '"Vph-n"
            Label116.Text = languageDict("NominalVoltage-3")                                    '"Nominal Voltage-3"
            Label115.Text = languageDict("VPh-N")                           '"Vph-n"
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage")                          ' Hysteresis Voltage
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N")                           '"Vph-n"
            ' The key is spelled CrunkCuttingVoltage and must match the dictionary entry exactly.
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage")             '"Crunk Cutting Voltage"

            ' *** Generator TIMERS Configuration Page Lables ***  '
            TbPg_GensCnfgTmr.Text = languageDict("Timers")                                    ' Timers
            ' Generator timers page: five fault timers, each with a seconds unit label.
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict("Timers")                                 ' Timers
            Lbl_Cnfg_GnVltFl_Tmr.Text = languageDict("VoltageFail")                                    '"Voltage Fail"
            Lbl_Cnfg_GnVltFl_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_GnFrqFl_Tmr.Text = languageDict("FrequencyFail")                                    '"Frequency Fail"
            Lbl_Cnfg_GnFrqFl_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_GnRevPow_Tmr.Text = languageDict("ReversePower")                                  '"Reverse Power"
            Lbl_Cnfg_GnRevPow_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_GnOvrLd_Tmr.Text = languageDict("OverLoad")                                   '"Over Load"
            Lbl_Cnfg_GnOvrLd_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_GnLnWait_Tmr.Text = languageDict("MainsWaitTmr")                                  '"Mains Wait Timer"
            Lbl_Cnfg_GnLnWait_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            ' Delays group: load add is in seconds, load add/subtract in minutes.
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays")                               '"Delays"
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd")                                               '"Load Add"
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec")                               '"sec"
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract")                                  '"Load Add/Substract"
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min")                               '"min"

            ' *** Generator VOLTAGE Configuration Page Lables ***  '
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")                                   '"Voltage"
            ' Generator voltage limit page: four limit captions in two sets, Lbl_Cnfg_GnLVltShd to
            ' Lbl_Cnfg_GnHVltShd and Label201 to Label202, both in the order low shutdown, low
            ' warning, high warning, high shutdown.
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit")                           '"Voltage Limit"
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown")                                 '"Low Voltage Shutdown"
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning")                                 '"Low Voltage Warning"
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning")                                 '"High Voltage Warning"
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown")                                '"High Voltage Shutdown"
            Label201.Text = languageDict("LowVoltageShutdown")                                 '"Low Voltage Shutdown"
            Label204.Text = languageDict("LowVoltageWarning")                                 '"Low Voltage Warning"
            Label203.Text = languageDict("HighVoltageWarning")                                 '"High Voltage Warning"
            Label202.Text = languageDict("HighVoltageShutdown")                                '"High Voltage Shutdown"

            ' Column units for the three voltage sets: V1, V2 and V3, each phase-to-neutral and
            ' phase-to-phase, six unit labels in all.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N")                                            '"V1 Ph-n"
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph")                                            '"V1 Ph-ph"

            Label177.Text = languageDict("V2Ph-N")                                            '"V2 Ph-n"
            Label142.Text = languageDict("V2Ph-Ph")                                            '"V2 Ph-ph"

            Label88.Text = languageDict("V3Ph-N")                                            '"V3 Ph-n"
            Label86.Text = languageDict("V3Ph-Ph")                                            '"V3 Ph-ph"

            ' Voltage fail group with its timer in seconds.
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail")                                   '"Voltage Fail"
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer")                                           '"Timer"
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec")                           '"sec"

            ' Voltage unbalance group with voltage and action labels.
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation")                           '"Unbalance Situation"
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage")                                           '"Voltage"
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action")                                           '"Action"
            ' Action combo: 0 None, 1 ShutDown, 2 LoadDump, 3 Warning. The current unbalance and
            ' service alarm-level combos use this same order, so index 2 means load dump in each
            ' of them.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None")                          '"None"
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown")                          '"Shut Down"
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump")                          '"Load Dump"
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning")                             '"Warning"

            ' *** Generator FREQUENCY Configuration Page Lables ***  '
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")                                   '"Frequency"
            ' Generator frequency limits: four limit captions and three unit labels Hz-1 to Hz-3,
            ' one per nominal set.
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit")                           '"Frequency Limit"
            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown")                                 '"Low Frequency Shutdown"
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning")                                 '"Low Frequency Warning"
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning")                                 '"High Frequency Warning"
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown")                                '"High Frequency Shutdown"
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1")                           '"Hz-1"
            Label232.Text = languageDict("Hz-2")                           '"Hz-2"
            Label238.Text = languageDict("Hz-3")                           '"Hz-3"
            ' Frequency fail group with its timer; here the label named _Val takes the sec unit.
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail")                               '"Frequency Fail"
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer")                           '"Timer"
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec")                           '"sec"

            ' *** Generator CURRENT Configuration Page Lables ***  '
            TbPg_GensCnfgCur.Text = languageDict("Current")                           '"Current"
            ' Current transformer group with primary and secondary labels.
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer")                         '"Current Transformer"
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary")                                   '"Primary"
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary")                              '"Secondary"
            ' Current limit group: overcurrent levels 1 to 3, the third on Label89, then the IDMT
            ' multiplier and the alarm-level label.
            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit")                            '"Current Limit"
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1")                                '"OverCurrent-1"
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2")                                '"OverCurrent-2"
            Label89.Text = languageDict("OverCurrent3")                               '"OverCurrent-3"
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier")                         '"OverCurrent IDMT Multiplier"
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl")                              '"OverCurr.AlmLvl"
            ' This combo has only two items: index 0 is ShutDown and index 1 LoadDump. Unlike the
            ' unbalance combos there is no None entry, so index 0 means a different action here.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown")                          '"Shut Down"
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump")                          '"Load Dump"

            ' Current unbalance group; its action combo below uses the four-item order None,
            ' ShutDown, LoadDump, Warning.
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit")                         '"Unbalance Limit"
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current")                                 '"Current"
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action")                                 '"Action"
            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None")                          '"None"
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown")                          '"Shut Down"
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump")                          '"Load Dump"
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning")                             '"Warning"

            ' *** Generators LOAD Configuration Page Lables ***  '
            TbPg_GensCnfgLoad.Text = languageDict("Load")                                       '"Load"
            ' Generator load page: reverse power group with warning and load-dump limits and a
            ' timer in seconds.
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict("ReversePower")                              '"Reverse Power"
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict("Warning")                                     '"Warning"
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict("LoadDump")                                  '"Load Dump"
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict("Timer")                                     '"Timer"
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict("sec")                            '"sec"
            ' Over load group: limit, timer in seconds and a separate warning limit label.
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict("OverLoad")                                 '"Over Load"
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict("Limit")                                     '"Limit"
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict("Timer")                                     '"Timer"
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict("sec")                            '"sec"
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict("OverLoadWarnLimit")                        '"Over Load Warn Limit"

            ' Load management group on the load page; the LoadManagement key also captions its own
            ' tab and tree node.
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement")                               '"Load Management"
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt")                              '"Load  Shd.Low Lmt"
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt")                             '"Load Shd.High Lmt"
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay")                               '"Load Add.Delay"
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec")                              '"sec"
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay")                              '"Load Add/Substract Delay"
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min")                               '"min"

            ' *** Generators LOAD MANAGEMENT Configuration Page Lables ***  '
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement")                                   ' Load Management
            ' Multi load management. Captions follow the keys, not the control names: the label
            ' named with Ad1 gets the subtract caption and the one with Sb1 the add caption; start
            ' and wait times below are in seconds.
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict("MultiLoadManagement")                              '"Multi Load Management"
            Lbl_Cnfg_GnLdAd1.Text = languageDict("MultiLoadSubstract")                                      '"Multi-Load Substract"
            Lbl_Cnfg_GnLdSb1.Text = languageDict("MultiLoadAdd")                                      '"Multi-Load Add"
            Lbl_Cnfg_GnLdSb4.Text = languageDict("MultiLoadSubstractionStart")                                      '"Multi-Load Substraction Start"
            Lbl_Cnfg_GnLdSb4_Unt.Text = languageDict("sec")                                      '"sec"
            Lbl_Cnfg_GnLdAd5.Text = languageDict("MultiLoadSubstractionWait")                                      '"Multi-Load Substraction Wait"
            Lbl_Cnfg_GnLdAd5_Unt.Text = languageDict("sec")                                      '"sec"
            Lbl_Cnfg_GnLdSb5.Text = languageDict("MultiLoadAddStart")                                      '"Multi-Load Add Start"
            Lbl_Cnfg_GnLdSb5_Unt.Text = languageDict("sec")                                      '"sec"
            Lbl_Cnfg_GnMulLdDly.Text = languageDict("MultiLoadAddWait")                                      '"Multi-Load Add Wait"
            Lbl_Cnfg_GnMulLdDly_Unt.Text = languageDict("sec")                                      '"sec"

            ' *** Generators Circuit Braket Configuration Page Lables ***  '
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock")               ' Contactor Block
            ' Generator contactor block page: contactor timer, then the options group with the
            ' auxiliary alarm level.
            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock")                    '"Contactor Block"
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer")                                   '"Contactor Timer"
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec")                                   '"sec"
            GroupBox3.Text = languageDict("Options")                                 '"Options"
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel")                                   '"GCB Auxiliary Alarm Level"
            ' GCB auxiliary alarm combo: index 0 LoadDump, index 1 Warning. The Mains MCB combo
            ' uses the same two-item order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")                          '"Load Dump"
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning")                             '"Warning"
            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr")                                   '"Contactor Fail Tmr "
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec")                                   '"sec"
            ' Circuit breaker group: close pulse, open pulse and under-voltage coil timers, each
            ' in seconds.
            GroupBox4.Text = languageDict("CircuitBraker")                           '"Circuit Braker"
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls")                                   '"CB Cls Pls"
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec")                                   '"sec"
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls")                                   '"CB Opn Pls"
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec")                                   '"sec"
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr")                                   '"Under Volt Tmr"
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec")                                   '"sec"

            ' ********************************************************** '
            '            MAINS CONFIGURATION PAGES                         '
            ' ********************************************************** '

            ' *** Mains Topology Configuration Page Lables ***  '
            TbPg_MainsCnfgCnt.Text = languageDict("Topology")                                            ' Topology
            ' Mains topology page: same connection-type keys and order as the Generator page, so
            ' index 0 to 7 mean the same wiring on both.
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict("ConnectionType")                               ' Connection Type
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict("PhaseOrderCheck")                            ' Phase Order Check
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2")                                            '"2Phase 3Wire (L1 - L2)"
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3")                                             '"2Phase 3Wire (L1 - L3)"
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict("3Phase3Wire")                                            '"3Phase 3Wire"
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT")                                            ' 3Phase 3Wire (L1-L2)CT
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT")                                             ' 3Phase 3Wire (L1-L3)CT
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict("3Phase4WireStar")                             '"3Phase 4Wire Star"
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict("3Phase4WireDelta")                             '"3Phase 4Wire Delta"
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict("SinglePhase2Wire")                             '"Single Phase 2Wire"

            ' *** Mains TIMER Configuration Page Lables ***  '
            TbPg_MainsCnfgTmr.Text = languageDict("Timers")                                             ' Timers
            ' Mains timers page: voltage fail and frequency fail, each in seconds.
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers")                                                  ' Timers
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail")                                               ' Voltage Fail
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail")                                               ' Frequency Fail
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec")                           '"sec"

            ' *** Mains VOLTAGE Configuration Page Lables ***  '
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage")                               ' Voltage
            ' Mains voltage page: low and high limits and the instant drop-out label in two sets;
            ' the second set uses Label191, Label189 and Label190, the last with the shorter
            ' DropOut key.
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit")                         ' Voltage Limit
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage")                       ' Low Voltage
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage")                     ' High Voltage
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut")                         ' Inst.Mains Drp.Out
            Label191.Text = languageDict("LowVoltage")                       ' Low Voltage
            Label189.Text = languageDict("HighVoltage")                     ' High Voltage
            Label190.Text = languageDict("DropOut")
            ' Unit labels for the three voltage sets, V1 to V3, phase-to-neutral and
            ' phase-to-phase, as on the Generator voltage page.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N")                                    ' V1 Ph-n
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph")                                    ' V1 Ph-ph
            Label211.Text = languageDict("V2Ph-N")                                    ' V2 Ph-n
            Label209.Text = languageDict("V2Ph-Ph")                                    ' V2 Ph-ph
            Label219.Text = languageDict("V3Ph-N")                                    ' V3 Ph-n
            Label218.Text = languageDict("V3Ph-Ph")                                    ' V3 Ph-ph

            ' Mains voltage fail group and its timer in seconds.
            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail")                               ' Voltage Fail
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer")                                     ' Timer
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec")                           '"sec"

            ' *** Mains FREQUENCY Configuration Page Lables ***  '
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency")                                    ' Frequency
            ' Mains frequency page: low and high limits; Label242, Label234 and Label228 take the
            ' Hz-1 to Hz-3 units.
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit")                            ' Frequency Limit
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency")                       ' Low Frequency
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency")                        ' High Frequency

            Label242.Text = languageDict("Hz-1")
            Label234.Text = languageDict("Hz-2")
            Label228.Text = languageDict("Hz-3")
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail")                        ' Frequency Fail
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer")                                ' Timer
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec")                           '"sec"


            ' *** MAIns Contactor Block Configuration Page Lables ***  '
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock")                   ' Contactor Block
            ' Mains contactor block page, parallel to the Generator one with the same keys, using
            ' generic Label and GroupBox names instead of descriptive ones.
            GroupBox2.Text = languageDict("ContactorBlock")                     ' Contactor Block
            Label247.Text = languageDict("ContactorTimer")                    ' Contactor Timer
            Label246.Text = languageDict("sec")                     '"sec"
            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options")                     ' Options
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel")                    ' MCB Auxiliary Alarm Level
            ' MCB auxiliary alarm combo: index 0 LoadDump, index 1 Warning, matching the GCB
            ' combo.
            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict("LoadDump")                     '"Load Dump"
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict("Warning")                     '"Warning"
            Label241.Text = languageDict("ContactorFailTmr")                     ' Contactor Fail Timer
            Label233.Text = languageDict("sec")                    ' sec
            ' Circuit breaker group: close pulse, open pulse and under-voltage timers with seconds
            ' units on Label240, Label237 and Label236.
            GroupBox5.Text = languageDict("CircuitBraker")                     ' Circuit Breaker
            Label245.Text = languageDict("CBClsPls")                     ' CB Cls Pls 
            Label240.Text = languageDict("sec")                     ' sec
            Label244.Text = languageDict("CBOpnPls")                     ' CB Opn Pls 
            Label237.Text = languageDict("sec")                     ' sec
            Label243.Text = languageDict("UnderVoltTmr")                     ' Under Voltage Timer
            Label236.Text = languageDict("sec")                     ' sec


            ' ********************************************************** '
            '            ENGINE CONFIGURATION PAGES                        '
            ' ********************************************************** '

            ' *** Engine OPTIONS Configuration Page Lables ***  '
            TbPg_EngineCnfgOpt.Text = languageDict("Options")                                  ' Options
            ' Engine options page: speed group with three nominal rpm values; the third pair is
            ' Label121 and Label110.
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed")                               ' Speed
            Lbl_Cnfg_Rpm1.Text = languageDict("NomRPM1")                              ' Nom. Rpm-1
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict("Rpm")                              ' rpm
            Lbl_Cnfg_Rpm2.Text = languageDict("NomRPM2")                              ' Nom. Rpm-2
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict("Rpm")                              ' rpm
            Label121.Text = languageDict("NomRPM3")                              ' Nom. Rpm-3
            Label110.Text = languageDict("Rpm")                              ' rpm

            ' Heating, starts and heating method groups; the method is chosen by two radio
            ' buttons, timer only or timer and temperature.
            GrpBx_Cnfg_Eng_Heat.Text = languageDict("Heating")                                   ' Heating
            Lbl_Cnfg_HtTemp.Text = languageDict("Temperature")                                    ' Temperature
            GrpBx_Cnfg_Eng_Strts.Text = languageDict("Starts")                                   ' Starts
            Lbl_Cnfg_StrtNum.Text = languageDict("Number")                                      ' Number
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict("HeatingMethod")                            ' Heating Method
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer")                            ' Timer
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature")              ' Timer And Temperature


            ' *** Engine TIMERS Configuration Page Lables ***  '
            TbPg_EngineCnfgTmr.Text = languageDict("Timers")                                  ' "Timers"
            ' Engine timers page: seventeen captions followed by seventeen unit labels in the same
            ' order.
            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict("Timers")                                      '"Timers"
            Lbl_Cnfg_BatVltFail_Tmr.Text = languageDict("BatteryVoltageFail")                                  '"Battery Voltage Fail"
            Lbl_Cnfg_RpmFail_Tmr.Text = languageDict("RPMFail")                                   '"RPM Fail"
            Lbl_Cnfg_FlWait_Tmr.Text = languageDict("EngineStartDelay")                                   '"Engine Start Delay"
            Lbl_Cnfg_Prht_Tmr.Text = languageDict("Preheat")                                   '"Preheat"
            Lbl_Cnfg_Crnk_Tmr.Text = languageDict("Cranking")                                   '"Cranking"
            Lbl_Cnfg_WtSqCrnk_Tmr.Text = languageDict("WaitBtwnStr")                               '"Wait Btwn Str."
            Lbl_Cnfg_EngHt_Tmr.Text = languageDict("EngineHeating")                                '"Engine Heating"
            Lbl_Cnfg_PriorToTransfer_Tmr.Text = languageDict("PreTransferDelay")                           '"Pre Transfer Delay"
            Lbl_Cnfg_ColDwn_Tmr.Text = languageDict("Cooldown")                          'CoolDown
            Lbl_Cnfg_StpSlnd_Tmr.Text = languageDict("StopSolenoid")                          'Stop Solenoid
            Lbl_Cnfg_Chk_Tmr.Text = languageDict("Choke")                                   '"Choke"
            Lbl_Cnfg_IdlSpd_Tmr.Text = languageDict("RunIdleSpeed")                               '"Run Idle Speed"
            Lbl_Cnfg_IdlSpdStop_Tmr.Text = languageDict("StopIdleSpeed")                          '"Stop Idle Speed"
            Lbl_Cnfg_IdlHldOf_Tmr.Text = languageDict("IdleHold-Off")                               '"Idle Hold-Off"
            Lbl_Cnfg__GsSlnd_Tmr.Text = languageDict("GasSolenoid")                               '"Gas Solenoid"
            Lbl_Cnfg_ColFnOvrRn_Tmr.Text = languageDict("CoolantFanOverRun")                               '"Coolant Fan OverRun"
            Lbl_Cnfg_StrtReqTmOut_Tmr.Text = languageDict("StrtReqTimeout")                        '"Start Request Timeout"

            ' Units for the seventeen timers: sixteen take sec and only the engine start delay
            ' takes min, so 16 + 1 = 17 unit labels.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict("min")                           '"min"
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            ' This unit label's name spells Priot where the caption label spells Prior; each name
            ' must be used as it stands.
            Lbl_Cnfg_PriotToTransfer_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_ColDwn_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_StpSlnd_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_Chk_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_IdlSpd_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_IdlSpdStop_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_IdlHldOf_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg__GsSlnd_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_ColFnOvrRn_Tmr_Unt.Text = languageDict("sec")                           '"sec"
            Lbl_Cnfg_StrtReqTmOut_Tmr_Unt.Text = languageDict("sec")                           '"sec"

            ' *** Engine SPEED Configuration Page Lables ***  '
            TbPg_EngineCnfgSpd.Text = languageDict("Speed")                                     '"SPEED"
            ' Engine speed page: the Rpm key captions both this group box and the rpm unit labels.
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm")                                         '"RPM"
            ' Short limit captions in one column, then longer captions on Label188, Label187,
            ' Label180 and Label122 in the same order.
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt")                                         '"Shtdwn Low Lmt "
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt")                                         '"Warn Low Lmt"
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt")                                         '"Warn High Lmt"
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt")                                         '"Shtdwn High Lmt"
            Label188.Text = languageDict("ShutdownLowLimits")                                         '"Shutdown Low Limits"
            Label187.Text = languageDict("WarningLowLimits")                                         '"Warning Low Limits"
            Label180.Text = languageDict("WarningHighLimits")                                         '"Warning High Limits"
            Label122.Text = languageDict("ShutdownHighLimits")                                         '"Shutdown High Limits"
            ' Unit labels Rpm-1 to Rpm-3 for the three nominal speed sets.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1")
            Label205.Text = languageDict("Rpm-2")
            Label210.Text = languageDict("Rpm-3")

            ' Speed fail group with timer in seconds, then over speed with its overshoot label.
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail")                                         '"Speed Fail"
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer")                                         '"Timer"
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec")                                         '"sec" 
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed")                                         '"Over Speed"
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot")                                         '"Overshoot"
            ' RPM measurement group: deriving speed from frequency and the alternator pole-pair
            ' label.
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement")                                         '"RPM Measurement"
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency")                                         '"From Frequency"
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair")                                         '"Alternator Pole Pair"

            ' *** Engine MPU Configuration Page Lables ***  '
            TbPg_EngineCnfgMpu.Text = languageDict("MPU")                                         '"MPU"
            ' MPU page: loss-of-signal check, alarm level, delay in seconds and crank teeth count.
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup")                                         '"Magnetic Pickup"
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck")                                         '"Loss Signal  Check"
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev")                                         '"Loss Signal Alarm Level"
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly")                                         '"Loss Signal Dly"
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec")                                         '"sec"
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount")                                         '"Crank Teeth Count"

            ' *** Engine BATTERY Configuration Page Lables ***  '
            TbPg_EngineCnfgBat.Text = languageDict("Battery")                                                '"Battery"
            ' Battery page: four voltage limits, each with a Vdc unit label, in the order low
            ' shutdown, low warning, high warning, high shutdown.
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict("VoltageLimits")                                                '"Voltage Limits"
            Lbl_Cnfg_ShtDwnLVLim_Bat.Text = languageDict("LowVoltageShutdown")                                                '"Low Voltage Shutdown"
            Lbl_Cnfg_WrnLVLim_Bat.Text = languageDict("LowVoltageWarning")                                                '"Low Voltage Warning"
            Lbl_Cnfg_WrnHVLim_Bat.Text = languageDict("HighVoltageWarning")                                                '"High Voltage Warning"
            Lbl_Cnfg_ShtDwnHVLim_Bat.Text = languageDict("HighVoltageShutdown")                                                '"High Voltage Shutdown"
            Lbl_Cnfg_ShtDwnLVLim_Bat_Unt.Text = languageDict("Vdc")                                                '"V-Dc"
            Lbl_Cnfg_WrnLVLim_Bat_Unt.Text = languageDict("Vdc")                                                '"V-Dc"
            Lbl_Cnfg_WrnHVLim_Bat_Unt.Text = languageDict("Vdc")                                                '"V-Dc"
            Lbl_Cnfg_ShtDwnHVLim_Bat_Unt.Text = languageDict("Vdc")                                                '"V-Dc"

            ' Battery voltage fail group with its timer in seconds.
            GrpBx_Cnfg_Eng_BatVltFail.Text = languageDict("VoltageFail")                                                '"Voltage Fail" 
            Lbl_Cnfg_VFlTmr_Bat.Text = languageDict("Timer")                                                '"Timer"
            Lbl_Cnfg_VFlTmr_Bat_Unt.Text = languageDict("sec")                                                '"sec"

            ' Battery charge run group: the Battery key again, with run voltage in Vdc and run
            ' time in minutes.
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery")                                                '"Battery"
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage")                                                '"Charge Run Voltage"
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime")                                                '"Charge Run Time"
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc")                                                '"V-Dc"
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min")                                                '"min"

            ' *** Engine Charge Configuration Page Lables ***  '
            TbPg_EngineCnfgChrg.Text = languageDict("Charge")                                   '"Charge"
            ' Charge page: input-connected check box and two low charge-voltage limits in Vdc.
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage")                                                '"Charge Voltage"
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected")                                                '"Input Connected"
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn")                                                '"Low Chrg. Volt Shtdwn"
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn")                                                '"Low Chrg. Volt Warn"
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc")                                                '"V-dc"
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc")                                                '"V-dc"

            ' Charge voltage fail group with its timer in seconds.
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail")                                                '"Charge Voltage Fail"
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer")                                                '"Timer"
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec")                           '"sec" 

            ' *** Engine Crank Configuration Page Lables ***  '
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank")                                                '"Crank"
            ' Crank cut page: four cut conditions (voltage, frequency, speed, charge voltage).
            ' Unit labels are set for frequency, speed and charge voltage.
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut")                                                '"Crank Cut"
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage")                                                '"Voltage"
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency")                                                '"Frequency"
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed")                                                '"Speed"
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage")                                                '"Charge Voltage"
            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz")                                                '"Hz"
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm")                                                '"rpm"
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc")                                                '"V-dc"

            ' Crank group: cranking timer and rest timer, both in seconds.
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank")                                                '"Crank"
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer")                                                '"Timer"
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer")                                                '"Rest Timer"
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec")                                                '"sec"
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec")                                                '"sec"

            ' Crank cut with oil pressure: enable check box and delay in seconds.
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure")                                                '"Crank Cut With Oil Pressure"
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable")                                                '"Enable" 
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay")                                                '"Delay"
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec")                                                '"sec"

            ' Oil pump group with its stop pressure label.
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump")                                                '"Oil Pump"
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure")                                                '"Stop Pressure"

            ' *** Engine Fuel Configuration Page Lables ***  '
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel")                                         '"Fuel"
            ' Fuel page: pump low and high limits and the fuel filling timer in seconds.
            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict("Pump")                                                '"Pump"
            Lbl_Cnfg_LLim_Pmp.Text = languageDict("LowLimit")                                                '"Low Limit"
            Lbl_Cnfg_HLim_Pmp.Text = languageDict("HighLimit")                                                '"High Limit"
            Lbl_Cnfg_FillOutTmr.Text = languageDict("FuelFillingTmr")                                                '"Fuel Filling Timer"
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict("sec")                                                '"sec"

            ' Tank capacity with the Lts unit key, and the consumption group with its hourly
            ' label.
            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict("Tank")                                                '"Tank"
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict("Capacity")                                                '"Capacity"
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict("Lts")
            GrpBx_Cnfg_Eng_FlCns.Text = languageDict("Consumption")                                                '"Consumption"
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict("Hourly")
            ' Fuel counters group: pulses-from-MPU option and the counter unit and pulse volume
            ' labels on Label84 and Label87.
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters")                                                '"Counters"
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU")                                                '"Fuel Counter Pulses from MPU"
            Label84.Text = languageDict("FuelLevCntUnit")                                                '"FuelLevel Cnt.Unit"
            Label87.Text = languageDict("FuelPulseVol")                                                '"Fuel Pulse Vol."
            ' Volume unit combo: index 0 Liter, index 1 Gallon.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")                                                '"Liter"
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")                                                '"Gallon"
            Lbl_FuelCntType.Text = languageDict("FuelCntType")                                             '"Fuel Cnt. Type"
            ' Counter type combo: index 0 Filling, index 1 Consumption; the Consumption key also
            ' captions the consumption group box above.
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")                                                '"Filling"
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")                                                '"Consumption" 

            ' *** Engine Coolant Configuration Page Lables ***  '
            TbPg_EngineCnfgCool.Text = languageDict("Coolant")                                                '"Coolant"
            ' Coolant page: cooler and heater groups, each with turn-on and turn-off labels, then
            ' the fan overrun timer in seconds.
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler")                                                '"Cooler"
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On")                                                '"Turn-On"
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off")                                                '"Turn-Off"

            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater")                                                '"Heater"
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On")                                                '"Turn-On"
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off")                                                '"Turn-Off"

            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun")                                                '"Fan Overrun"
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer")                                                '"Timer"
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec")

            ' *** Engine Fan Configuration Page Lables ***  '
            TbPg_EngineCnfgFan.Text = languageDict("Fans")                                                    '"Fans"

            ' Fans page: canopy and ambient fan groups. Turn-On and Turn-Off are shared by all
            ' four of these groups, eight labels from two entries.
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan")                                                '"Canopy Fan"
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On")                                                '"Turn-On"
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off")                                                '"Turn-Off"

            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan")                                                '"Ambient Fan"
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On")                                                '"Turn-On"
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off")                                                '"Turn-Off"

            ' *** Engine Service Configuration Page Lables ***  '
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")                  ' Service

            ' Engine service page: three identical blocks for services 1 to 3, each with hours,
            ' months, alarm level and a reset check box.
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1")                       ' Service 1
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto")                            ' Hours to
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto")                           ' Months to
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel")                    ' Alarm Level
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour")                           ' hour
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month")                          ' month

            ' Service alarm-level combo: 0 None, 1 ShutDown, 2 LoadDump, 3 Warning, the same order
            ' as the unbalance action combos.
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict("None")             '  None
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict("ShutDown")                 ' Shut Down
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict("LoadDump")                 ' Load Dump
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict("Warning")                 ' Warning

            ' Each service reset check box has its own key, RstSrv1 to RstSrv3.
            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict("RstSrv1")               ' Rst Srv 1

            ' Service 2 block: same keys and combo order as service 1.
            GrpBx_Cnfg_Eng_Srvc2.Text = languageDict("Service2")                       ' Service 2
            Lbl_Cnfg_HrTSrvc2.Text = languageDict("Hoursto")                            ' Hours to
            Lbl_Cnfg_MtTSrvc2.Text = languageDict("Monthsto")                           ' Months to
            Lbl_Cnfg_Srvc2_AlrmL.Text = languageDict("AlarmLevel")                    ' Alarm Level
            Lbl_Cnfg_HrTSrvc2_Unt.Text = languageDict("hour")                           ' hour
            Lbl_Cnfg_MtTSrvc2_Unt.Text = languageDict("month")                          ' month

            CmbBx_Cnfg_Srvc2_AlrmL.Items(0) = languageDict("None")             '  None
            CmbBx_Cnfg_Srvc2_AlrmL.Items(1) = languageDict("ShutDown")                 ' Shut Down
            CmbBx_Cnfg_Srvc2_AlrmL.Items(2) = languageDict("LoadDump")                 ' Load Dump
            CmbBx_Cnfg_Srvc2_AlrmL.Items(3) = languageDict("Warning")                 ' Warning

            ChckBx_Cnfg_Srvc2_Rst.Text = languageDict("RstSrv2")               ' Rst Srv 2

            ' Service 3 block: same keys and combo order as service 1.
            GrpBx_Cnfg_Eng_Srvc3.Text = languageDict("Service3")                       ' Service 3
            Lbl_Cnfg_HrTSrvc3.Text = languageDict("Hoursto")                            ' Hours to
            Lbl_Cnfg_MtTSrvc3.Text = languageDict("Monthsto")                           ' Months to
            Lbl_Cnfg_Srvc3_AlrmL.Text = languageDict("AlarmLevel")                    ' Alarm Level
            Lbl_Cnfg_HrTSrvc3_Unt.Text = languageDict("hour")                           ' hour
            Lbl_Cnfg_MtTSrvc3_Unt.Text = languageDict("month")                          ' month

            CmbBx_Cnfg_Srvc3_AlrmL.Items(0) = languageDict("None")             '  None
            CmbBx_Cnfg_Srvc3_AlrmL.Items(1) = languageDict("ShutDown")                 ' Shut Down
            CmbBx_Cnfg_Srvc3_AlrmL.Items(2) = languageDict("LoadDump")                 ' Load Dump
            CmbBx_Cnfg_Srvc3_AlrmL.Items(3) = languageDict("Warning")                 ' Warning

            ChckBx_Cnfg_Srvc3_Rst.Text = languageDict("RstSrv3")               ' Rst Srv 3

            ' Service options group with the maintenance-done warning check box.
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options")                     ' Options
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn")      ' Maintenance Done Warn

            ' *** Engine CAN Configuration Page Lables ***  '
            TbPg_EngineCnfgCan.Text = languageDict("CAN")                   ' CAN

            ' CAN page: J1939 group with enable, engine brand, ECU type, ECM speed check, SPN and
            ' FMI masks and speed toggle.
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939")               ' J1939
            ChckBx_CanEnb_J1939.Text = languageDict("Enable")               ' Enable
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand")            ' Engine Brand
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType")                 ' ECU Type
            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck")   ' Dis ECM Speed Check
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask")      ' J1939 SPN Mask
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask")      ' J1939 FMI Mask
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle")  ' J1939 Speed Toggle

            ' A second J1939 group box gets the same J1939 caption, holding speed adjust, message
            ' delay and absolute speed.
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939")
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust")        ' Speed Adjust
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly")             ' Msg Dly
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs")         ' Speed Abs

            ' High air inlet temperature group: warning and shutdown labels and the alarm type
            ' combo.
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature")        ' J1939 High Air Inlet Temperature
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning")                             ' Warning
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown")                             ' ShutDown
            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType")                             ' Alarm Type
            ' Two-item combo: index 0 ShutDown, index 1 LoadDump, with no None or Warning entries.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown")                          '"Shut Down"
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump")                          '"Load Dump"

            ' Low coolant level group: same structure and combo order as the air inlet group.
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel")                             ' J1939 Low Coolant Level
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning")                             ' Warning
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown")                             ' ShutDown
            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType")                             ' Alarm Type
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown")                          '"Shut Down"
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump")                          '"Load Dump"

            ' ********************************************************** '
            '            SENDER CONFIGURATION PAGES                        '
            ' ********************************************************** '

            ' *** Sender 01 Configuration Page Lables ***  '
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")                                             ' Sender-01

            ' Sender 01 page. Each sender block sets 18 captions across four groups (5 + 4 + 4 +
            ' 5) plus the tab page, and senders 02 and 03 repeat the same keys.
            GrpBx_Typ_Snd1.Text = languageDict("Type")                                              ' Type
            Lbl_SndTyp_Snd1.Text = languageDict("Sender")                                           ' Sender
            Lbl_InpTyp_Snd1.Text = languageDict("Input")                                            ' Input
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph")                                     ' Sender Graph
            Btn_GrphEdit_Snd1.Text = languageDict("Edit")                                           ' Edit

            ' Alarm group: type, handling and open-sender labels.
            GrpBx_Alrm_Snd1.Text = languageDict("Alarm")                                      ' Alarm
            Lbl_AlrmTyp_Snd1.Text = languageDict("Type")                                      ' Type
            Lbl_AlrmHndl_Snd1.Text = languageDict("Handling")                                ' Handling
            Lbl_OpnSndAlrm_Snd1.Text = languageDict("OpenSender")                               ' OpenSender

            ' String group: sender name and the low and high alarm strings.
            GrpBx_Str_Snd1.Text = languageDict("String")                                      ' String
            Lbl_StrName_Snd1.Text = languageDict("SenderName")                                ' Sender Name
            Lbl_StrLoAlrm_Snd1.Text = languageDict("LowAlarm")                                ' Low Alarm
            Lbl_StrHiAlrm_Snd1.Text = languageDict("HighAlarm")                               ' High Alarm

            ' Alarm and warning levels: four enable check boxes, low alarm, low warning, high
            ' warning and high alarm.
            GrpBx_AlrmLvl_Snd1.Text = languageDict("Alarm-WarningLevel")                               ' Alarm-Warning Level
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict("LowAlarmEnable")                           ' Low Alarm Enable
            ChckBx_LowWarnEnb_Snd1.Text = languageDict("LowWarningEnable")                           ' Low Warning Enable
            ChckBx_HighWarnEnb_Snd1.Text = languageDict("HighWarningEnable")                           ' High Warning Enable
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict("HighAlarmEnable")                           ' High Alarm Enable


            ' *** Sender 02 Configuration Page Lables ***  '
            TbPg_Snd2Cnfg.Text = languageDict("Sender02")                                             ' Sender-02

            ' Sender 02: same keys and order as sender 01.
            GrpBx_Typ_Snd2.Text = languageDict("Type")                                              ' Type
            Lbl_SndTyp_Snd2.Text = languageDict("Sender")                                           ' Sender
            Lbl_InpTyp_Snd2.Text = languageDict("Input")                                            ' Input
            Lbl_GrpEdit_Snd2.Text = languageDict("SenderGraph")                                     ' Sender Graph
            Btn_GrphEdit_Snd2.Text = languageDict("Edit")                                           ' Edit

            GrpBx_Alrm_Snd2.Text = languageDict("Alarm")                                      ' Alarm
            Lbl_AlrmTyp_Snd2.Text = languageDict("Type")                                      ' Type
            Lbl_AlrmHndl_Snd2.Text = languageDict("Handling")                                ' Handling
            Lbl_OpnSndAlrm_Snd2.Text = languageDict("OpenSender")                               ' OpenSender

            GrpBx_Str_Snd2.Text = languageDict("String")                                      ' String
            Lbl_StrName_Snd2.Text = languageDict("SenderName")                                ' Sender Name
            Lbl_StrLoAlrm_Snd2.Text = languageDict("LowAlarm")                                ' Low Alarm
            Lbl_StrHiAlrm_Snd2.Text = languageDict("HighAlarm")                               ' High Alarm

            GrpBx_AlrmLvl_Snd2.Text = languageDict("Alarm-WarningLevel")                               ' Alarm-Warning Level
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict("LowAlarmEnable")                           ' Low Alarm Enable
            ChckBx_LowWarnEnb_Snd2.Text = languageDict("LowWarningEnable")                           ' Low Warning Enable
            ChckBx_HighWarnEnb_Snd2.Text = languageDict("HighWarningEnable")                           ' High Warning Enable
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict("HighAlarmEnable")                           ' High Alarm Enable

            ' *** Sender 03 Configuration Page Lables ***  '
            TbPg_Snd3Cnfg.Text = languageDict("Sender03")                                             ' Sender-03

            ' Sender 03: same keys and order as sender 01.
            GrpBx_Typ_Snd3.Text = languageDict("Type")                                              ' Type
            Lbl_SndTyp_Snd3.Text = languageDict("Sender")                                           ' Sender
            Lbl_InpTyp_Snd3.Text = languageDict("Input")                                            ' Input
            Lbl_GrpEdit_Snd3.Text = languageDict("SenderGraph")                                     ' Sender Graph
            Btn_GrphEdit_Snd3.Text = languageDict("Edit")                                           ' Edit

            GrpBx_Alrm_Snd3.Text = languageDict("Alarm")                                      ' Alarm
            Lbl_AlrmTyp_Snd3.Text = languageDict("Type")                                      ' Type
            Lbl_AlrmHndl_Snd3.Text = languageDict("Handling")                                ' Handling
            Lbl_OpnSndAlrm_Snd3.Text = languageDict("OpenSender")                               ' OpenSender

            GrpBx_Str_Snd3.Text = languageDict("String")                                      ' String
            Lbl_StrName_Snd3.Text = languageDict("SenderName")                                ' Sender Name
            Lbl_StrLoAlrm_Snd3.Text = languageDict("LowAlarm")                                ' Low Alarm
            Lbl_StrHiAlrm_Snd3.Text = languageDict("HighAlarm")                               ' High Alarm

            GrpBx_AlrmLvl_Snd3.Text = languageDict("Alarm-WarningLevel")                               ' Alarm-Warning Level
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict("LowAlarmEnable")                           ' Low Alarm Enable
            ChckBx_LowWarnEnb_Snd3.Text = languageDict("LowWarningEnable")                           ' Low Warning Enable
            ChckBx_HighWarnEnb_Snd3.Text = languageDict("HighWarningEnable")                           ' High Warning Enable
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict("HighAlarmEnable")                           ' High Alarm Enable


            ' ********************************************************** '
            '            INPUTS CONFIGURATION PAGES                        '
            ' ********************************************************** '

            ' *** Digital Inputs Standart Inputs (01-08) Configuration Page Lables ***  '
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")                                        ' Std. Inputs (01-08)
            ' Standard digital inputs page: nine column headings. The tab uses the
            ' Std.Inputs(01-08) key, not the StandartInputs(01-08) key of the tree node, so the
            ' tab and the tree can read differently.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")                                   ' Input
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")                            ' Input Function
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")                             ' Lcd String
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")                                ' Latching
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")                                   ' Alarm
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")                                ' Sampling
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")                                 ' Contact
            ' The Switch heading appears only on the standard inputs page; the four extension
            ' pages set eight headings each.
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")                                  ' Switch
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")                              ' Input Delay

            ' *** Digital Inputs Extension Inputs (09-16) Configuration Page Lables ***  '
            TbPg_DigINExt1Cnfg.Text = languageDict("Ext. Inputs (09-16)")                                      ' Ext.Inputs (09-16)
            ' Extension inputs 09-16: the tab key Ext. Inputs (09-16) contains spaces, unlike the
            ' tree keys, and must match the dictionary exactly.
            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input")                                     ' Input
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")                           ' Input Function
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")                             ' Lcd String
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching")                               ' Latching
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm")                                  ' Alarm
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling")                                ' Sampling
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact")                                 ' Contact
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay")                             ' Input Delay

            ' *** Digital Inputs Extension Inputs (17-24) Configuration Page Lables ***  '
            TbPg_DigINExt2Cnfg.Text = languageDict("Ext. Inputs (17-24)")                                      ' Ext.Inputs (17-24)
            ' Extension inputs 17-24: same eight headings as the 09-16 page.
            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input")                                     ' Input
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction")                           ' Input Function
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString")                             ' Lcd String
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching")                               ' Latching
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm")                                  ' Alarm
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling")                                ' Sampling
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact")                                 ' Contact
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay")                             ' Input Delay

            ' *** Digital Inputs Extension Inputs (25-32) Configuration Page Lables ***  '
            TbPg_DigINExt3Cnfg.Text = languageDict("Ext. Inputs (25-32)")                                      ' Ext.Inputs (25-32)
            ' Extension inputs 25-32: same eight headings.
            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input")                                     ' Input
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction")                           ' Input Function
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString")                             ' Lcd String
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching")                               ' Latching
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm")                                  ' Alarm
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling")                                ' Sampling
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact")                                 ' Contact
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay")                             ' Input Delay

            ' *** Digital Inputs Extension Inputs (33-40) Configuration Page Lables ***  '
            TbPg_DigINExt4Cnfg.Text = languageDict("Ext. Inputs (33-40)")                                      ' Ext.Inputs (33-40)
            ' Extension inputs 33-40: same eight headings.
            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input")                                     ' Input
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction")                           ' Input Function
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString")                             ' Lcd String
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching")                               ' Latching
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm")                                  ' Alarm
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling")                                ' Sampling
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact")                                 ' Contact
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay")                             ' Input Delay


            ' ********************************************************** '
            '            OUTPUTS CONFIGURATION PAGES                       '
            ' ********************************************************** '

            ' *** Digital Outputs Standart Outputs (01-04) Configuration Page Lables ***  '
            TbPg_DigOUTStdCnfg.Text = languageDict("Std.Outputs(01-04)")                                        ' Std.Outputs(01-04)
            ' Standard outputs page: output number and function headings.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")                                   ' Output
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")                           ' Output Function

            ' *** Digital Outputs Extension Outputs (07-22) Configuration Page Lables ***  '
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(07-22)")                                        ' Ext. Outputs (07-22)
            ' Extension output pages show two side-by-side columns, so each heading pair appears
            ' twice, with suffix 1 and 2.
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")                                  ' Output
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")                          ' Output Function
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")                                  ' Output
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")                          ' Output Function

            ' *** Digital Outputs Extension Outputs (23-36) Configuration Page Lables ***  '
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(23-36)")                                        ' Ext. Outputs (23-36)
            ' Second extension outputs page: same two heading pairs.
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")                                  ' Output
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")                          ' Output Function
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")                                  ' Output
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")                          ' Output Function


            ' ********************************************************** '
            '        COMMUNICATION CONFIGURATION PAGES                     '
            ' ********************************************************** '

            ' *** Communication Options Basic Configuration Page Lables ***  '
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")                                         ' Basic

            ' Communication basic page: Modbus address and TCP/IP port.
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus")                                  ' Modbus
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address")                                   ' Address
            Lbl_Cnfg_ModBusTcpPort.Text = languageDict("TCP/IPPort")                            ' TCP/IP Port

            ' Timer group with the refresh rate in seconds.
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer")                                   ' Timer
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate")                               ' Rainbow Refresh Rate
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec")                               ' "sec"

            ' Modem/GPS selection and baud rate labels.
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS")                                   ' Modem / GPS
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection")                                   ' Selection
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate")                                    ' Baud Rate
            ' Modem combo: six items, index 0 to 5, from no modem and no GPS up to internal modem
            ' with GPS on RS232.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")             ' No Modem No GPS
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")            ' Int. Modem No GPS
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")             ' GSM DTKM No GPS
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")             ' GSM GNRC No GPS
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")          ' No MDM GPS on RS232
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")         ' Int. MDM GPS on RS232

            ' Engine identity group: serial number and site id, then latitude and longitude on
            ' Label230 and Label231.
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")                                       ' Engine
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")                              ' Serial Number
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")                                   ' Site Id
            Label230.Text = languageDict("Latitude")                                   ' Latitude
            Label231.Text = languageDict("Longitude")                                   ' Longitude

            ' *** Communication Options IP SETTINGS Configuration Page Lables ***  '
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")                     ' IP Settings
            ' IP settings page: two server addresses, each with a port label sharing the Port key.
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")         ' Rainbow Server
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")                         ' Address #1
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")                         ' Address #2
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")                               ' Port
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")                               ' Port


            ' *** Communication Email Configuration Page Lables ***  '
            TbPg_ComCnfgEmail.Text = languageDict("Email")                                           ' E-Mail
            ' Email page: SMTP server group with port, server name, account name and password.
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict("Smtp")                                    ' Smtp
            Lbl_Cnfg_EMailPort.Text = languageDict("Port")                                      ' Port
            Lbl_Cnfg_EMailServer.Text = languageDict("MailServerName")                             ' "Mail Server Name"
            Lbl_Cnfg_EMailAccnt.Text = languageDict("MailAccountName")                             ' "Mail Account Name"
            Lbl_Cnfg_EMailPswrd.Text = languageDict("MailAccountPassword")                    ' "Mail Account Password"
            GrpBx_Cnfg_Comm_EMail.Text = languageDict("Email")                                   ' "Email"
            ' Three email triggers: IP change, mains change and engine run/stop.
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict("EmailOnIPChange")                ' "Email On IP Change"
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict("EmailOnMainsChange")         ' "Email On Mains Change"
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict("EmailOnEngineRun/Stop")   '"Email On Engine Run/Stop"
            ' Three recipient address labels, Address1 to Address3, with keys distinct from the
            ' Address#1 style used on the IP and SNTP groups.
            Lbl_Cnfg_EMailAdrs1.Text = languageDict("Address1")                                     ' "Address1"
            Lbl_Cnfg_EMailAdrs2.Text = languageDict("Address2")                                     ' "Address2"
            Lbl_Cnfg_EMailAdrs3.Text = languageDict("Address3")                                     ' "Address3"

            ' *** Communication GSM Configuration Page Lables ***  '
            TbPg_ComCnfgGsm.Text = languageDict("GSM")                                                ' Gsm
            ' GSM page: the Enable group with eight check boxes for GPRS, SMS and location
            ' options.
            GrpBx_Cnfg_Comm_Misc.Text = languageDict("Enable")                                    ' Enable
            ChckBx_Cnfg_GprsEnb.Text = languageDict("GPRSConnectionEnable")              ' GPRS Connection Enable
            ChckBx_Cnfg_SmsEnb.Text = languageDict("SMSEnable")                           ' SMS Enable
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict("SMSonMainsChange")                ' SMS on Mains Change
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict("GPRStoRS485GatewayEnable")   ' GPRS to RS485 Gateway Enable
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict("SMSCommandsEnable")             ' SMS Commands Enable
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict("SMSonIPChange")                        ' SMS on IP Change
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict("SMSonEngineRun/Stop")       '  SMS on EngineRun/Stop
            ChckBx_Cnfg_GSMLocActive.Text = languageDict("GSMLocationActive")              ' GSM Location Active
            GrpBx_Cnfg_Comm_MiscGsm.Text = languageDict("Miscellaneous")                     ' Miscellaneous
            ' Miscellaneous GSM group: SIM PIN and service center number.
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo")                             ' Gsm Sim Card Pin No
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo")                       ' Service Center No
            ' APN group: name, user name and user password.
            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN")                                    ' APN
            Lbl_Cnfg_ApnNm.Text = languageDict("Name")                                         ' Name
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName")                                     ' User Name
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword")                               ' User Password
            ' SMS phone numbers: four labels, No#1 to No#4.
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber")                        ' SMS Phone Number
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")                                          ' No#1
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")                                          ' No#2
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")                                          ' No#3
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")                                          ' No#4


            ' *** Communication Ethernet Configuration Page Lables ***  '
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")                                         ' Ethernet
            ' Ethernet page: enable and gateway check boxes, then IP address, gateway and subnet
            ' mask labels.
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict("Ethernet")                                   ' Ethernet
            ChckBx_Cnfg_EthrntEnb.Text = languageDict("Enable")                                   ' Enable  
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict("EthernettoRS485GatewayEnable")        '  "Ethernet to RS485 Gateway Enable"
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict("IPAddress")                              ' IP Address
            Lbl_Cnfg_NtwIpAdr.Text = languageDict("NetworkIP")                                      ' Network IP
            Lbl_Cnfg_GwyIpAdr.Text = languageDict("GatewayIP")                                      ' Gateway IP
            Lbl_Cnfg_IpSubMsk.Text = languageDict("SubnetMask")                                    ' Subnet Mask
            ' SNTP group: refresh rate and two server addresses with ports, reusing Address#1,
            ' Address#2 and Port from the IP settings page.
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict("SNTPPrmtrs")                           ' SNTP Parameters
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict("SNTPRefreshRate")                               ' SNTP Refresh Rate
            Lbl_Cnfg_SNTPAdr1.Text = languageDict("Address#1")                          ' Address #1
            Lbl_Cnfg_SNTPAdr2.Text = languageDict("Address#2")                          ' Address #2
            Lbl_Cnfg_SNTPPort1.Text = languageDict("Port")                                ' Port
            Lbl_Cnfg_SNTPPort2.Text = languageDict("Port")                                ' Port


            ' *** Communication RS485RS232 Configuration Page Lables ***  '
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")                                           ' RS485RS232
            ' RS485/RS232 page: RS485 enable, baud rate and Modbus master check box, then the
            ' RS232 group caption.
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")                                      ' RS485
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")                                 ' Rs-485 Enable
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")                                   ' Rs-485 Baud Rate
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")                         ' Modbus Master Active
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")                                      ' RS485RS232
            GrpBx_Cnfg_Comm_RS232.Text = languageDict("RS232")                                      ' RS232

            ' *** Communication Wifi Configuration Page Lables ***  '
            GrpBx_Cnfg_Comm_WIFI.Text = languageDict("Wifi")                                   ' Wifi
            Lbl_Cnfg_SSID.Text = languageDict("SSID")                                      ' SSID
            Lbl_Cnfg_WifiPass.Text = languageDict("Wifi Password")                                      ' Password


        Catch ex As Exception
            ' Errors are reported only when Project_Debug_Status_Flg is True; otherwise the Catch
            ' does nothing, the form stays partly translated and the caller gets no sign of the
            ' failure. The message shows a fixed location string, a blank line and the exception
            ' message, titled with MsgBxPrgTitleStr.
            If Project_Debug_Status_Flg = True Then
                ' MessageBox.Show is modal, so the method does not return until the user closes
                ' the dialog.
                MessageBox.Show("MainFrm_D300/ChangeComponentLanguage()" & vbNewLine & vbNewLine &
                              ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
