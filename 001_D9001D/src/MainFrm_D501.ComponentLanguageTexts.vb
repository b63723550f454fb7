#Region " Importlar "

Imports System.Diagnostics.Process
Imports System.Threading
Imports System.Math
Imports DPS_D900.Common

#End Region 'Importlar

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits Form

#Region " DİL DEĞİŞTİRME PROSEDÜRLERİ "

    ''' <summary>
    ''' Puts the text of each menu, tab, tree node, label, button, grid header, chart title and
    ''' combo entry of the main window into the current language, reading every string from
    ''' languageDict by a fixed key. Only displayed text changes; control order, item positions and
    ''' values stay as they were. Each call overwrites the previous text from the dictionary, so a
    ''' second call with the same dictionary gives the same result.
    ''' </summary>
    Private Sub ChangeComponentLanguage()

        ' All assignments share one Try, so the first lookup or index that throws ends the whole
        ' pass. Controls above that line already show the new language, every control below it
        ' keeps its old text, and the Catch ends the call without rethrowing.
        Try

#Region " ANA MENÜ "

            ' ReadFromDevice and WriteToFile are read again for the Event Log buttons, so these
            ' entries appear in two places.
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice") '"Read From Device"
            Btn_RdFrmFile.Text = languageDict("LoadFromFile") '"Load From File"
            Btn_WrToDev.Text = languageDict("SaveToDevice") '"Save To Device"
            Btn_WrToFile.Text = languageDict("WriteToFile") '"Write File"

            FileToolStripMenuItem.Text = languageDict("File")  '"File"
            ExitToolStripMenuItem.Text = languageDict("Exit") '"Exit"

            ToolsToolStripMenuItem.Text = languageDict("Tools")  '"Tools"
            ' The caption is read from PasswordProtection, spelled differently from the control
            ' name.
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection") '"Password Protection"
            EnableTlStrpMnItm.Text = languageDict("Enable") '"Enable"
            DisableTlStrpMnItm.Text = languageDict("Disable") '"Disable"
            BtMdTlStrpMnItm.Text = languageDict("BootMode") '"Boot Mode"
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo") '"Upload Logo"
            LanguageToolStripMenuItem.Text = languageDict("Language") '"Language"

            HelpToolStripMenuItem.Text = languageDict("Help")  '"Help"
            AboutToolStripMenuItem.Text = languageDict("About")  '"About"
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")  '"Upload Language"

#End Region 'ANA MENÜ

#Region " SEKME BAŞLIKLARI "

            TbPg_ScadaMain.Text = languageDict("Scada") '"Scada"
            TbPg_ConfigMain.Text = languageDict("Configuration") '"Configuration"

#End Region 'SEKME BAŞLIKLARI

#Region " SCADA TREE MAIN MENÜSÜ "

            ' Scada tree nodes are addressed by position 0-12, not by name. Moving, inserting or
            ' removing a top-level node in the designer shifts the label of every node after it.
            ' An index past the last node throws and ends the pass.
            TrVw_MainScd.Nodes(0).Text = languageDict("General")  '"General"
            TrVw_MainScd.Nodes(1).Text = languageDict("Mains")  '"Mains"
            TrVw_MainScd.Nodes(2).Text = languageDict("Generators")  '"Generators"
            TrVw_MainScd.Nodes(3).Text = languageDict("Engine") '"Engine"
            TrVw_MainScd.Nodes(4).Text = languageDict("DigitalInputs") '"DigitalInputs"
            TrVw_MainScd.Nodes(5).Text = languageDict("DigitalOutputs")  '"DigitalOutputs"
            TrVw_MainScd.Nodes(6).Text = languageDict("AnalogInputs") '"AnalogInputs",
            TrVw_MainScd.Nodes(7).Text = languageDict("Harmonics") '"Harmonics"
            TrVw_MainScd.Nodes(8).Text = languageDict("Alarms") '"Alarms"
            TrVw_MainScd.Nodes(9).Text = languageDict("Counters") '"Counters"
            TrVw_MainScd.Nodes(10).Text = languageDict("EventLog") '"Event Log"
            TrVw_MainScd.Nodes(11).Text = languageDict("UserPage") '"User Page"
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs") '"User Outputs"

#End Region 'SCADA TREE MAIN MENÜSÜ

#Region " CONFIGURATION TREE MAIN MENÜSÜ "

            '=========================================================================================
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module") '"Module"
            ' The same positional rule applies one level down: Nodes(0).Nodes(0..8) are the
            ' children of the first configuration node. Options and Timers are also read under the
            ' Generator and Engine branches, so editing one dictionary entry renames all of them.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality") '"Functionality"
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen") '"Screen"
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options") '"Options"
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers") '"Timers"
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise") '"Exercise"
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler") '"Scheduler"
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery") '"Remote Battery"
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time") '"Time"
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging") '"Data Logging"

            '=========================================================================================
            TrVw_MainConfig.Nodes(1).Text = languageDict("Generator")  '"Generator"
            TrVw_MainConfig.Nodes(1).Nodes(0).Text = languageDict("Topology") '"Topology"
            TrVw_MainConfig.Nodes(1).Nodes(1).Text = languageDict("Options") '"Options"
            TrVw_MainConfig.Nodes(1).Nodes(2).Text = languageDict("Display") '"Display"
            TrVw_MainConfig.Nodes(1).Nodes(3).Text = languageDict("Timers") '"Timers"
            TrVw_MainConfig.Nodes(1).Nodes(4).Text = languageDict("Voltage") '"Voltage"
            TrVw_MainConfig.Nodes(1).Nodes(5).Text = languageDict("Frequency") '"Frequency"
            TrVw_MainConfig.Nodes(1).Nodes(6).Text = languageDict("Current") '"Current"
            TrVw_MainConfig.Nodes(1).Nodes(7).Text = languageDict("Load") '"Load"
            TrVw_MainConfig.Nodes(1).Nodes(8).Text = languageDict("LoadManagement") '"Load Management"
            TrVw_MainConfig.Nodes(1).Nodes(9).Text = languageDict("ContactorBlock") '"Contactor Block"

            '=========================================================================================
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains") '"Mains"
            ' The Mains branch reuses the Topology, Timers, Voltage, Frequency and ContactorBlock
            ' entries from the Generator branch.
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology") '"Topology"
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers") '"Timers"
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage") '"Voltage"
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency") '"Frequency"
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock") '"Contactor Block"

            '=========================================================================================
            TrVw_MainConfig.Nodes(3).Text = languageDict("Engine") '"Engine"
            TrVw_MainConfig.Nodes(3).Nodes(0).Text = languageDict("Options") '"Options"
            TrVw_MainConfig.Nodes(3).Nodes(1).Text = languageDict("Timers") '"Timers"
            TrVw_MainConfig.Nodes(3).Nodes(2).Text = languageDict("Speed") '"Speed"
            TrVw_MainConfig.Nodes(3).Nodes(3).Text = languageDict("MPU") '"MPU"
            TrVw_MainConfig.Nodes(3).Nodes(4).Text = languageDict("Battery") '"Battery"
            TrVw_MainConfig.Nodes(3).Nodes(5).Text = languageDict("Charge") '"Charge"
            TrVw_MainConfig.Nodes(3).Nodes(6).Text = languageDict("Crank") '"Crank"
            TrVw_MainConfig.Nodes(3).Nodes(7).Text = languageDict("Fuel") '"Fuel"
            TrVw_MainConfig.Nodes(3).Nodes(8).Text = languageDict("Coolant") '"Coolant"
            TrVw_MainConfig.Nodes(3).Nodes(9).Text = languageDict("Fans") '"Fans"
            TrVw_MainConfig.Nodes(3).Nodes(10).Text = languageDict("Service") '"Service"
            TrVw_MainConfig.Nodes(3).Nodes(11).Text = languageDict("CAN") '"CAN"

            '=========================================================================================
            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")  '"Analog Inputs"
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01") '"Sender 01"
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02") '"Sender 02"
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03") '"Sender 03"

            '=========================================================================================
            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs") '"Digital Inputs"
            ' Keys must match dictionary entries character for character, including parentheses
            ' and digits. StandartInputs(01-08) keeps its hyphen while the extension keys drop it,
            ' as in ExtensionInputs(0916).
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)") '"Standart Inputs(01-08)"
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("ExtensionInputs(0916)") '"Extension Inputs(09-16)"
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(1724)") '"Extension Inputs(17-24)"
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(2532)") '"Extension Inputs(25-32)"
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(3340)") '"Extension Inputs(33-40)"

            '=========================================================================================
            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs") '"Digital Outputs"
            ' StandartOutputs(0104) has no hyphen, but Leds(01-04) keeps one.
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(0104)") '"Standart Outputs(01-04)"
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(0520)") '"Extension Outputs(05-20)"
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(2136)") '"Extension Outputs(21-36)"
            TrVw_MainConfig.Nodes(6).Nodes(3).Text = languageDict("Leds(01-04)") '"Leds(01-04)"

            '=========================================================================================
            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication") '"Communication"
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic") '"Basic"
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings") '"IP Settings"
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email") '"Email"
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("DNS") '"DNS"
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("GSM") '"GSM"
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("RS485RS232") '"RS485 - RS232"

#End Region 'CONFIGURATION TREE MAIN MENÜSÜ

#Region " SCADA SAYFASI - GENERAL "

            ' The panel-button labels that follow reuse the ordinary keys and upper-case them with
            ' ToUpperInvariant, so the dictionary needs no separate capitalised entries. Invariant
            ' rules turn i into I, never into the Turkish dotted capital. RUN alone reads its own
            ' key, Run_Big, and is shown exactly as stored.
            TbPg_General.Text = languageDict("General") '"General"

            '"MAINS"
            Lbl_PnlBtn_Mains.Text = languageDict("Mains").ToUpperInvariant() '"MAINS"

            '"GENSET
            Lbl_PnlBtn_Gens.Text = languageDict("Genset").ToUpperInvariant() '"GENSET"

            '"AUTO"
            Lbl_PnlBtn_Auto.Text = languageDict("Auto").ToUpperInvariant() '"AUTO"

            '"RUN"
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big") '"RUN"

            '"STOP"
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant() '"STOP"

            '"Test"
            Lbl_PnlBtn_Test.Text = languageDict("Test").ToUpperInvariant() '"TEST"

            '"MAINS"
            Lbl_Gnrl_Mains.Text = languageDict("Mains") '"MAINS"
            ' The colon is appended here in code, so the VL1-N to PFTot entries are stored without
            ' one. The Genset column below reads the same entries.
            Lbl_GnrlMains_Nm_V_L1N.Text = languageDict("VL1-N") & ":" '"V(L1-N)"
            Lbl_GnrlMains_Nm_V_L2N.Text = languageDict("VL2-N") & ":" '"V(L2-N)"
            Lbl_GnrlMains_Nm_V_L3N.Text = languageDict("VL3-N") & ":" '"V(L3-N)"
            Lbl_GnrlMains_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":" '"V(L1-L2)"
            Lbl_GnrlMains_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":" '"V(L2-L3)"
            Lbl_GnrlMains_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":" '"V(L3-L1)"
            Lbl_GnrlMains_Nm_A_L1.Text = languageDict("IL1-N") & ":" '"A(L1-N)"
            Lbl_GnrlMains_Nm_A_L2.Text = languageDict("IL2-N") & ":" '"A(L2-N)"
            Lbl_GnrlMains_Nm_A_L3.Text = languageDict("IL3-N") & ":" '"A(L3-N)"
            Lbl_GnrlMains_Nm_Hz_NA.Text = languageDict("Freq") & ":" '"Freq(Hz)"
            Lbl_GnrlMains_Nm_kW_Tot.Text = languageDict("PTot") & ":" '"P Tot(kw)"
            Lbl_GnrlMains_Nm_kVAr_Tot.Text = languageDict("QTot") & ":" '"Q Tot(kVAr)"
            Lbl_GnrlMains_Nm_kVA_Tot.Text = languageDict("STot") & ":" '"S Tot(kVA)"
            Lbl_GnrlMains_Nm_Pf_Tot.Text = languageDict("PFTot") & ":" '"Pf Tot"

            '"GENSET"
            Lbl_Gnrl_Gens.Text = languageDict("Genset") '"GENSET"
            Lbl_GnrlGens_Nm_V_L1N.Text = languageDict("VL1-N") & ":" '"V(L1-N)"
            Lbl_GnrlGens_Nm_V_L2N.Text = languageDict("VL2-N") & ":" '"V(L2-N)"
            Lbl_GnrlGens_Nm_V_L3N.Text = languageDict("VL3-N") & ":" '"V(L3-N)"
            Lbl_GnrlGens_Nm_V_L1L2.Text = languageDict("VL1-L2") & ":" '"V(L1-L2)"
            Lbl_GnrlGens_Nm_V_L2L3.Text = languageDict("VL2-L3") & ":" '"V(L2-L3)"
            Lbl_GnrlGens_Nm_V_L3L1.Text = languageDict("VL3-L1") & ":" '"V(L3-L1)"
            Lbl_GnrlGens_Nm_A_L1.Text = languageDict("IL1-N") & ":" '"A(L1-N)"
            Lbl_GnrlGens_Nm_A_L2.Text = languageDict("IL2-N") & ":" '"A(L2-N)"
            Lbl_GnrlGens_Nm_A_L3.Text = languageDict("IL3-N") & ":" '"A(L3-N)"
            Lbl_GnrlGens_Nm_Hz_NA.Text = languageDict("Freq") & ":" '"Freq(Hz)"
            Lbl_GnrlGens_Nm_kW_Tot.Text = languageDict("PTot") & ":" '"P Tot(kw)"
            Lbl_GnrlGens_Nm_kVar_Tot.Text = languageDict("QTot") & ":" '"Q Tot(kVAr)"
            Lbl_GnrlGens_Nm_kVA_Tot.Text = languageDict("STot") & ":" '"S Tot(KVA)"
            Lbl_GnrlGens_Nm_Pf_Tot.Text = languageDict("PFTot") & ":" '"Pf Tot"

            '"ENGINE"
            Lbl_Gnrl_Engn.Text = languageDict("Engine") '"ENGINE"
            ' The colon is added in code here too. The Engine SCADA page reads BatteryVoltage,
            ' EngineSpeed, OilPressure and FuelLevel without one, so those entries have to read
            ' correctly in both places.
            Lbl_GnrlEng_Cap_BatV.Text = languageDict("BatteryVoltage") & ":" '"Batt. Voltage"
            Lbl_GnrlEng_Cap_EngSpd.Text = languageDict("EngineSpeed") & ":" '"Engine Speed"
            Lbl_GnrlEng_Cap_OilPrsBar.Text = languageDict("OilPressure") & ":" '"Oil Press.(Bar)"
            Lbl_GnrlEng_Cap_EngTempC.Text = languageDict("EngineTemp") & ":" '"Engine Temp.(°C)"
            Lbl_GnrlEng_Cap_OilTempC.Text = languageDict("OilTemp") & ":" '"Oil Temp.(°C)"
            Lbl_GnrlEng_Cap_FlLvl.Text = languageDict("FuelLevel") & ":" '"Fuel Lev.(%)"
            Lbl_GnrlEng_Cap_RunHrs.Text = languageDict("RunHours") & ":" '"Run Hrs.()"
            Lbl_GnrlGens_Nm_TotkWh.Text = languageDict("TotalkWh") & ":" '"Total kWh"
            Lbl_GnrlEng_Cap_HrsSrv1.Text = languageDict("HrstoEngSrv1") & ":" '"Hrs to Eng.Srv1"
            Lbl_GnrlEng_Cap_DaySrv1.Text = languageDict("DaytoEngSrv1") & ":" ' "Day to Eng.Srv1"
            Lbl_GnrlEng_Cap_HrsSrv2.Text = languageDict("HrstoEngSrv2") & ":" '"Hrs to Eng.Srv2"
            Lbl_GnrlEng_Cap_DaySrv2.Text = languageDict("DaytoEngSrv2") & ":" '"Day to Eng.Srv2"
            Lbl_GnrlEng_Cap_HrsSrv3.Text = languageDict("HrstoEngSrv3") & ":" '"Hrs to Eng.Srv3"
            Lbl_GnrlEng_Cap_DaySrv3.Text = languageDict("DaytoEngSrv3") & ":" '"Day to Eng.Srv3"

            '"ALARMS"
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms") '"ALARMS"

#End Region 'SCADA SAYFASI - GENERAL

#Region " SCADA SAYFASI - 0001.MAINS "

            'SEKME BAŞLIĞI
            TbPg_MainsScd.Text = languageDict("Mains") '"Mains"

            'FAZ - NÖTR GERİLİMLERİ
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages") '"Phase to Neutral Voltages"

            'FAZ - FAZ GERİLİMLERİ
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages") '"Phase to Phase Voltages"

            'AKIM(LAR) - NÖTR AKIMI
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents") '"Current(s)"

            'FREKANS - NÖTR AKIMI
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent") '"Frequency/Neutral Current"
            ' No colon is added on this page, unlike the General page. Frequency is also the
            ' tree-node key, so one entry labels both.
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency") '"Frequency"
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.") '"Neut.Curr."

            '"AKTİF GÜÇ" (kW)
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)") '"Active Power (P)"
            ' Total serves all four power rows here and on the Generators page.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total") '"Total"

            '"REAKTİF GÜÇ" (kvar)
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)") '"Reactive Power (Q)"
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total") '"Total"

            '"YAPMA GÜÇ" (kVA)
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)") '"Apparent Power (S)"
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total") '"Total"

            '"GÜÇ FAKTÖRÜ"
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor") '"Power Factor"
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total") '"Total"

#End Region 'SCADA SAYFASI - 0001.MAINS

#Region " SCADA SAYFASI - 0002.GENERATORS "

            'SEKME BAŞLIĞI
            TbPg_GenScd.Text = languageDict("Generators") '"Generators"

            'FAZ - NÖTR GERİLİMLERİ
            Lbl_Gen_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages") '"Phase to Neutral Voltages"

            'FAZ - FAZ GERİLİMLERİ
            Lbl_Gen_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages") '"Phase to Phase Voltages"

            'AKIM(LAR) - NÖTR AKIMI
            Lbl_Gen_Cap_Cur.Text = languageDict("Currents") '"Current(s)"

            'FREKANS - NÖTR AKIMI
            Lbl_Gen_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent") '"Frequency/Neutral Current")
            Lbl_Gen_Nm_Hz_NA.Text = languageDict("Frequency") '"Frequency"
            Lbl_Gen_Nm_A_NCur.Text = languageDict("NeutralCurr.") '"Neut.Curr."

            '"AKTİF GÜÇ" (kW)
            Lbl_Gen_Cap_P.Text = languageDict("ActivePower(P)") '"Active Power (P)"
            Lbl_Gen_Nm_kW_Tot.Text = languageDict("Total") '"Total"

            '"REAKTİF GÜÇ" (kvar)
            Lbl_Gen_Cap_Q.Text = languageDict("ReactivePower(Q)") '"Reactive Power (Q)"
            Lbl_Gen_Nm_kVAr_Tot.Text = languageDict("Total") '"Total"

            '"YAPMA GÜÇ" (kVA)
            Lbl_Gen_Cap_S.Text = languageDict("ApparentPower(S)") '"Apparent Power (S)"
            Lbl_Gen_Nm_kVA_Tot.Text = languageDict("Total") '"Total"

            '"GÜÇ FAKTÖRÜ"
            Lbl_Gen_Cap_Pf.Text = languageDict("PowerFactor") '"Power Factor"
            Lbl_Gen_Nm_Pf_Tot.Text = languageDict("Total") '"Total"

#End Region 'SCADA SAYFASI - 0002.GENERATORS

#Region " SCADA SAYFASI - 0003.ENGINE "

            'SEKME BAŞLIĞI
            TbPg_EngineScd.Text = languageDict("Engine") '"Engine"

            ' These captions take the same entries the General page shows with a colon; here they
            ' appear without one.
            Lbl_Engine_Cap_BatV.Text = languageDict("BatteryVoltage") '"Battery Voltage"
            Lbl_Engine_Cap_ChrgV.Text = languageDict("ChargeVoltage") '"Charge Voltage"
            Lbl_Engine_Cap_EngSpd.Text = languageDict("EngineSpeed") '"Engine Speed"
            Lbl_Engine_Cap_EngTemp.Text = languageDict("EngineTemperature") '"Engine Temerature"
            Lbl_Engine_Cap_OilPrs.Text = languageDict("OilPressure") '"Oil Pressure"
            Lbl_Engine_Cap_OilTemp.Text = languageDict("OilTemperature") '"Oil Temerature"
            Lbl_Engine_Cap_FlLvl.Text = languageDict("FuelLevel") '"Fuel Level"
            Lbl_Engine_Cap_CnpTemp.Text = languageDict("CanopyTemperature") '"Canopy Temerature"

#End Region 'SCADA SAYFASI - 0003.ENGINE

#Region " SCADA SAYFASI - 0004.DIGITAL INPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigINScd.Text = languageDict("DigitalInputs") '"Digital Inputs":TabPg_DgtlInputs

            '"Standart Inputs(01-08)"
            TabPage1.Text = languageDict("StandartInputs(01-08)") '"Standart Inputs(01-08)")
            ' Every digital-input page reuses InputNumber, FunctionName and State as column
            ' headers. State is also an Event Log column header.
            Label81.Text = languageDict("InputNumber") '"Input Number:"
            Label80.Text = languageDict("FunctionName") '"Function Name:"
            Label79.Text = languageDict("State") '"Status:"
            ' Every function label gets the generic DigitalInput text; nothing in this method
            ' writes a per-input function name.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_6.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_7.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_8.Text = languageDict("DigitalInput") '"Digital Input"

            '"Extension Inputs(09-16)"
            TabPage3.Text = languageDict("ExtensionInputs(0916)") '"Extension Inputs(09-16)"
            Label254.Text = languageDict("InputNumber") '"Input Number:"
            Label253.Text = languageDict("FunctionName") '"Function Name:"
            Label252.Text = languageDict("State") '"Status:"
            ' Label suffixes on this page run 13-20, not 9-16, so a suffix is not the input
            ' number. Each later page stays four above its input range: 21-28 for inputs 17-24,
            ' 29-36 for 25-32, 37-44 for 33-40.
            Lbl_Input_fnc_13.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_14.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_15.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_16.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_17.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_18.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_19.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_20.Text = languageDict("DigitalInput") '"Digital Input"

            '"Extension Inputs(17-24)"
            TabPage4.Text = languageDict("ExtensionInputs(1724)") '"Extension Inputs(17-24)"
            Label281.Text = languageDict("InputNumber") '"Input Number:"
            Label280.Text = languageDict("FunctionName") '"Function Name:"
            Label279.Text = languageDict("State") '"Status:"
            Lbl_Input_fnc_21.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_22.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_23.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_24.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_25.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_26.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_27.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_28.Text = languageDict("DigitalInput") '"Digital Input"

            '"Extension Inputs(25-32)"
            TabPage5.Text = languageDict("ExtensionInputs(2532)") '"Extension Inputs(25-32)"
            Label308.Text = languageDict("InputNumber") '"Input Number:"
            Label307.Text = languageDict("FunctionName") '"Function Name:"
            Label306.Text = languageDict("State") '"Status:"
            Lbl_Input_fnc_29.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_30.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_31.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_32.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_33.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_34.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_35.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_36.Text = languageDict("DigitalInput") '"Digital Input"

            '"Extension Inputs(33-40)"
            TabPage6.Text = languageDict("ExtensionInputs(3340)") '"Extension Inputs(33-40)"
            Label335.Text = languageDict("InputNumber") '"Input Number:"
            Label334.Text = languageDict("FunctionName") '"Function Name:"
            Label333.Text = languageDict("State") '"Status:"
            Lbl_Input_fnc_37.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_38.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_39.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_40.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_41.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_42.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_43.Text = languageDict("DigitalInput") '"Digital Input"
            Lbl_Input_fnc_44.Text = languageDict("DigitalInput") '"Digital Input"

#End Region 'SCADA SAYFASI - 0004.DIGITAL INPUTS

#Region " SCADA SAYFASI - 0005.DIGITAL OUTPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs") '"Digital Outputs"(TGrpPg_DgtlOutpts)

            '"Standart Outputs(01-04)"(TabPg_StndrtOuts)
            TabPage7.Text = languageDict("StandartOutputs(0104)") '"Standart Outputs(01-04)"
            ' Every digital-output page reuses OutputNumber, FunctionName and State as column
            ' headers.
            Label347.Text = languageDict("OutputNumber") '"Output Number:"
            Label346.Text = languageDict("FunctionName") '"Function Name:"
            Label345.Text = languageDict("State") '"Status:"
            ' On the standard page the suffixes 1-4 equal the output numbers.
            Lbl_Output_fnc_1.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_2.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_3.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_4.Text = languageDict("DigitalOutput") '"Digital Output"

            '"Extension Outputs(05-20)" TabPg_ExtOuts5-20
            TabPage8.Text = languageDict("ExtensionOutputs(0520)") ' """Extension Outputs(05-20)"
            Label374.Text = languageDict("OutputNumber") '"Output Number:"
            Label373.Text = languageDict("FunctionName") '"Function Name:"
            Label372.Text = languageDict("State") '"Status:"
            ' Output labels here run 9-24 for outputs 05-20, four above the output number. The
            ' 21-36 page that follows uses 25-40.
            Lbl_Output_fnc_9.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_10.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_11.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_12.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_13.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_14.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_15.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_16.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_17.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_18.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_19.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_20.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_21.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_22.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_23.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_24.Text = languageDict("DigitalOutput") '"Digital Output"

            '"Extension Outputs(21-36)" TabPg_ExtOuts21-36
            TabPage9.Text = languageDict("ExtensionOutputs(2136)") '"Extension Outputs(21-36)"
            Label449.Text = languageDict("OutputNumber") '"Output Number:"
            Label448.Text = languageDict("FunctionName") '"Function Name:"
            Label447.Text = languageDict("State") '"Status:"
            Lbl_Output_fnc_25.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_26.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_27.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_28.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_29.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_30.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_31.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_32.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_33.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_34.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_35.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_36.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_37.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_38.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_39.Text = languageDict("DigitalOutput") '"Digital Output"
            Lbl_Output_fnc_40.Text = languageDict("DigitalOutput") '"Digital Output"

#End Region 'SCADA SAYFASI - 0005.DIGITAL OUTPUTS

#Region " SCADA SAYFASI - 0006.ANALOG INPUTS "

            'SEKME BAŞLIĞI
            TbPg_AnINScd.Text = languageDict("AnalogInputs") '"Analog Inputs"

            ' Value is set on two captions on this page. The Counters and User Page captions read
            ' the same entry.
            Lbl_AnIN_Cap_No.Text = languageDict("Input")           '"Input"
            Lbl_AnIN_Cap_Fnc.Text = languageDict("Function")       '"Function"
            Lbl_AnIN_Cap_Val.Text = languageDict("Value")          '"Value"
            Lbl_AnIN_Cap_Val2.Text = languageDict("Value")          '"Value"

            Lbl_AnIN_Fnc_IN1.Text = languageDict("InputFunction")  '"Input Function"
            Lbl_AnIN_Fnc_IN2.Text = languageDict("InputFunction")  '"Input Function"
            Lbl_AnIN_Fnc_IN3.Text = languageDict("InputFunction")  '"Input Function"

#End Region 'SCADA SAYFASI - 0006.ANALOG INPUTS

#Region " SCADA SAYFASI - 0007.HARMONICS "
            'SEKME BAŞLIĞI
            TbPg_HarmScd.Text = languageDict("Harmonics") '"Harmonics"

            Lbl_Harm_Cap_Chn.Text = languageDict("Channel") '"Channel"
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection") '"Harmonic Channel Selection"

            ' Titles(0) and ChartAreas(0) must already exist on the chart, or the collection
            ' indexer throws. Only the X-axis titles are set here.
            THDChart.Titles(0).Text = languageDict("HarmonicChannel") '"Harmonic Channel"
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion") '"Harmonic Distortion"

            ScopeChart.Titles(0).Text = languageDict("ScopeMeter") '"Scope Meter"
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond") '"millisecond"

#End Region 'SCADA SAYFASI - 0007.HARMONICS

#Region " SCADA SAYFASI - 0008.ALARMS "
            'SEKME BAŞLIĞI
            TbPg_AlarmScd.Text = languageDict("Alarms") '"Alarms"

            '"SHUTDOWN ALARMS"
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown") '"ShutDown"

            '"LOAD DUMP ALARMS"
            Lbl_Alarm_Cap_LdDmp.Text = languageDict("LoadDump") '"Load Dump"

            '"WARNINGS"
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning") '"Warning"

#End Region 'SCADA SAYFASI - 0008.ALARMS

#Region " SCADA SAYFASI - 0009.COUNTERS "

            'SEKME BAŞLIĞI
            TbPg_CntrsScd.Text = languageDict("Counters")  '"Counters"

            ' No and Value are the same entries as the User Page captions. Counters is also the
            ' tab and tree-node key.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")

            Lbl_Cntrs_GensRun_Str.Text = languageDict("GeneratorRuns") '"Generator Runs"
            Lbl_Cntrs_GensCrnk_Str.Text = languageDict("GeneratorCranks") '"Generator Cranks"
            Lbl_Cntrs_Genset_On_Load_Str.Text = languageDict("GeneratorOnLoad") '"Generator On Load"
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours") '"Engine Run Hours"
            Lbl_Cntrs_GenTotkW_Str.Text = languageDict("GeneratorTotalActivePower") '"Generator Total Active Power"
            Lbl_Cntrs_GenTotkVarI_Str.Text = languageDict("GeneratorTotalReactivePower(Inductive)") '"Generator Total Reactive Power(Inductive)"
            Lbl_Cntrs_GenTotkVarC_Str.Text = languageDict("GeneratorTotalReactivePower(Capacitive)") '"Generator Total Reactive Power(Capacitive)"
            Lbl_Cntrs_EngSrvToHr1_Str.Text = languageDict("HoursToEngineService1") '"Hours To Engine Service1"
            Lbl_Cntrs_EngSrvToDay1_Str.Text = languageDict("DaysToEngineService1") '"Days To Engine Service1"
            Lbl_Cntrs_EngSrvToHr2_Str.Text = languageDict("HoursToEngineService2") '"Hours To Engine Service2"
            Lbl_Cntrs_EngSrvToDay2_Str.Text = languageDict("DaysToEngineService2") '"Days To Engine Service2"
            Lbl_Cntrs_EngSrvToHr3_Str.Text = languageDict("HoursToEngineService3") '"Hours To Engine Service3"
            Lbl_Cntrs_EngSrvToDay3_Str.Text = languageDict("DaysToEngineService3") '"Days To Engine Service3"
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh") '"Mains Total kWh"
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)") '"Mains Total kVArh(Ind.)"
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)") '"Mains Total kVArh(Cap.)"
            Lbl_Cntrs_ExportedTotalKWh_str.Text = languageDict("ExportedKWh") '"Exported kWh"
            Lbl_Cntrs_FuelCounter_Str.Text = languageDict("FuelFillingCnt") '"Fuel Filling Cnt."
            Lbl_Cntrs_FuelConsumption_Str.Text = languageDict("FuelConsumption") '"Fuel Consumption"

            ' Several reset buttons share CounterReset. The three service buttons and the
            ' all-counters button each read their own key.
            Btn_Rst_GenRun.Text = languageDict("CounterReset") '"Counter Reset"
            Btn_Rst_GenCrnk.Text = languageDict("CounterReset") '"Counter Reset"
            btn_EngineRunHours_write.Text = languageDict("SetEngineRunHours") '"Set Engine Run Hours"
            Btn_Rst_GenkW.Text = languageDict("CounterReset") '"Counter Reset"
            Btn_Rst_GenkVArI.Text = languageDict("CounterReset") '"Counter Reset"
            Btn_Rst_GenkVArC.Text = languageDict("CounterReset") '"Counter Reset"
            Btn_Rst_EngSrv1.Text = languageDict("Service-1CountersReset") '"Service-1 Cnt. Reset"
            Btn_Rst_EngSrv2.Text = languageDict("Service-2CountersReset") '"Service-2 Cnt. Reset"
            Btn_Rst_EngHrs3.Text = languageDict("Service-3CountersReset") '"Service-3 Cnt. Reset"
            Btn_SetMainsTotalKWh.Text = languageDict("SetMainsTotalKWh") '"Set Mains Total KWh"
            Btn_SetMainsTotalKVArhInd.Text = languageDict("SetM.Tot.KVArh(Ind)") '"Set M.Tot.kVArh(Ind.)"
            Btn_SetMainsTotalKVArhCap.Text = languageDict("SetM.Tot.KVArh(Cap)") '"Set M.Tot.kVArh(Cap.)"
            Btn_SetExportedKWh.Text = languageDict("SetExp.KWh") '"Set Exp.kWh"
            Btn_SetFuelCounter.Text = languageDict("SetFuelFillingCnt") '"Set Fuel Filling Cnt."
            Btn_SetFuelConsumption.Text = languageDict("SetFuelConsumptionCnt") '"Set Fuel Consumption Cnt."
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset") '"All Counters Reset"

#End Region 'SCADA SAYFASI - 0009.COUNTERS

#Region " SCADA SAYFASI - 0010.EVENT LOG "

            'SEKME BAŞLIĞI
            TbPg_EvntLogScd.Text = languageDict("EventLog") '"Event Log"

            ' The same entries as the main read and write-to-file buttons.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice") '"Read From Device"
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile") '"Write To File"

            ' Event grid headers are set by column index. Reordering, inserting or removing a
            ' designer column shifts every header after it, and an index at or past Columns.Count
            ' throws. OilPressure, EngineTemperature, FuelLevel, EngineSpeed and ChargeVoltage are
            ' the same entries used by the Engine page captions.
            DtGrdVw_Event.Columns(0).HeaderText = languageDict("EventNo") '"Event No"
            DtGrdVw_Event.Columns(1).HeaderText = languageDict("Event") '"Event"
            DtGrdVw_Event.Columns(2).HeaderText = languageDict("Date-Time") '"Date - Time"
            DtGrdVw_Event.Columns(3).HeaderText = languageDict("Mode") '"Mode"
            DtGrdVw_Event.Columns(4).HeaderText = languageDict("State") '" State"
            DtGrdVw_Event.Columns(5).HeaderText = languageDict("MainsVoltage") '"Mains Voltage"
            DtGrdVw_Event.Columns(6).HeaderText = languageDict("MainsFreq.") '"Mains Freq."
            DtGrdVw_Event.Columns(7).HeaderText = languageDict("GensetVoltage") '"Genset Voltage"
            DtGrdVw_Event.Columns(8).HeaderText = languageDict("GensetCurrent") '"Genset Current"
            DtGrdVw_Event.Columns(9).HeaderText = languageDict("GensetFreq.") '"Genset Freq."
            DtGrdVw_Event.Columns(10).HeaderText = languageDict("GensetTot.Act.Pow.") '"Genset Tot.Act.Pow."
            DtGrdVw_Event.Columns(11).HeaderText = languageDict("GensetTot.Pf") '"Genset Tot.Pf"
            DtGrdVw_Event.Columns(12).HeaderText = languageDict("OilPressure") '"Oil Pressure"
            DtGrdVw_Event.Columns(13).HeaderText = languageDict("EngineTemperature") '"Engine Temperature"
            DtGrdVw_Event.Columns(14).HeaderText = languageDict("FuelLevel") '"Fuel Level"
            DtGrdVw_Event.Columns(15).HeaderText = languageDict("OilTemperature") '"Oil Temperature"
            DtGrdVw_Event.Columns(16).HeaderText = languageDict("CanopyTemperature") '"Canopy Temperature"
            DtGrdVw_Event.Columns(17).HeaderText = languageDict("AmbientTemperature") '"Ambient Temperature"
            DtGrdVw_Event.Columns(18).HeaderText = languageDict("EngineSpeed") '"Engine Speed"
            DtGrdVw_Event.Columns(19).HeaderText = languageDict("BatteryVoltage") '"Battery Voltage"
            DtGrdVw_Event.Columns(20).HeaderText = languageDict("ChargeVoltage") '"Charge Voltage"
            DtGrdVw_Event.Columns(21).HeaderText = languageDict("EngineHours") ' "Engine Hours"
            DtGrdVw_Event.Columns(22).HeaderText = languageDict("AirFilterDiff.Pressure") '"Air Filter Diff.Pressure"
            DtGrdVw_Event.Columns(23).HeaderText = languageDict("AmbientAirTemperature") '"Ambient Air Temperature"
            DtGrdVw_Event.Columns(24).HeaderText = languageDict("ExhaustGasTemperature") '"Exhaust Gas Temperature"
            DtGrdVw_Event.Columns(25).HeaderText = languageDict("Spn") '"Spn"
            DtGrdVw_Event.Columns(26).HeaderText = languageDict("Fmi") '"Fmi"

#End Region 'SCADA SAYFASI - 0010.EVENT LOG

#Region " SCADA SAYFASI - 0011.USER PAGE SCADA "

            'SEKME BAŞLIĞI
            TbPg_UsrPgScd.Text = languageDict("UserPage") '"User Page"

            Lbl_UsrPg_Cap_No.Text = languageDict("No") '"No"
            Lbl_UsrPg_Cap_Prm.Text = languageDict("Parameters") '"Parameters"
            Lbl_UsrPg_Cap_Val.Text = languageDict("Value") '"Value"

#End Region 'SCADA SAYFASI - 0011.USER PAGE

#Region " SCADA SAYFASI - 0012.USER OUTPUTS "

            'SEKME BAŞLIĞI
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs") '"User Outputs"

            Label76.Text = languageDict("OutputName") '"Output Name"
            Label77.Text = languageDict("Control") '"Control"

            'User Pages Outputs
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") & " 1"
            ' The number is appended after the translated text with a space. If UserOutputs reads
            ' User Outputs, label 7 shows User Outputs 7. The number always comes last, whatever
            ' the language. UserOutputs is also the tab and tree-node caption.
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

            'User Pages Output Buttons
            Btn_UserOutputs_1.Text = languageDict("ON/OFF")
            ' All sixteen buttons show the single ON/OFF entry; nothing here changes it with
            ' output state.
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

#End Region 'SCADA SAYFASI - 0012.USER OUTPUTS

#Region " CONFIGURATION SAYFASI - 0001.MODULE - FUNCTIONALITY "

            TbPg_DevCnfgFnct.Text = languageDict("Functionality") '"Functionality"

            GrpBx_Cnfg_Mdl_UntFnc.Text = languageDict("DeviceFunction") '"Device Function"
            Lbl_Cnfg_UntFnctnlty.Text = languageDict("Functionality") '"Functionality"
            ChckBx_Cnfg_EngCntOnly.Text = languageDict("EngineControlOnly") '"Engine Control Only"
            ChckBx_Cnfg_AnctrMd.Text = languageDict("AnnunciatorMode") '"Annunciator Mode"

            GrpBx_Cnfg_Mdl_CTLctn.Text = languageDict("CTLocation") '"CT Location"

            RdBtn_Cnfg_CTLctn_Gens.Text = languageDict("Genset") '"Genset"
            RdBtn_Cnfg_CTLctn_Load.Text = languageDict("Load") '"Load"
            ChckBx_Cnfg_RvrsCTDir.Text = languageDict("ReverseCTDirection") '"Reverse CT Direction"
            ChckBx_Cnfg_CTSec.Text = languageDict("CTSeconder") '"CT Secondary"

            GrpBx_Cnfg_Mdl_FnctMisc.Text = languageDict("Miscellaneous") '"Miscellaneous"
            ChckBx_Cnfg_EmrBckUp.Text = languageDict("EmergencyBackup") '"Emergency Backup"
            ChckBx_Cnfg_RemConEn.Text = languageDict("RemoteControlEnable") '"Remote Control Enable"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - FUNCTIONALITY

#Region " CONFIGURATION SAYFASI - 0001.MODULE - SCREEN "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgScr.Text = languageDict("Screen") '"Screen"

            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen") '"Screen"
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast") '"LCD Contrast"
            Lbl_Cnfg_ScrnScrlTmr.Text = languageDict("ScreenScrollTimer") '"Screen Scroll Timer"
            Lbl_Cnfg_ScrnScrlTmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer") '"Backlight Off Timer"
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("min") '"min"

            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen") '"Screen"
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay") '"Geset Default Display"
            Lbl_Cnfg_Lng.Text = languageDict("Language") '"Language"
            ChckBx_Cnfg_StsPrmptEn.Text = languageDict("StatusPromptsEnable") '"Status Prompts Enable"
            ChckBx_Cnfg_StpStsScr.Text = languageDict("StopStatusScreens") '"Stop Status Screens"

            ' Combo items are replaced in place by index, so this box must already hold at least
            ' five items or the indexer throws. Positions do not move, so code reading
            ' SelectedIndex sees the same numbers in every language; only the shown text changes.
            CmbBx_Cnfg_GDefDsply.Items(0) = languageDict("Volts") '"Volts"
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz") '"Amps-Hz"
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf") ' kW-Pf"
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr") '"kVA-kVAr"
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average") '"Average"

            ' English is index 0 and Local is index 1. Local is reused in the Local Time group
            ' caption further down.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English") '"English"
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local") '"Local"

            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust") '"RTC Clock Adjust"
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient") '"Coefficient"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - SCREEN

#Region " CONFIGURATION SAYFASI - 0001.MODULE - OPTIONS "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgOpt.Text = languageDict("Options") '"Options"

            'MİSCELLANEOUS
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous") '"Miscellaneous"
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart") '"Warning Before Start"
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains") '"Delayed Simulate Mains"
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings") '"Latch All Warnings"
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority") '"Oil Pressure Switch Priority"
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode") '"Open With Last Mode"
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.") '"Enable Auto Not Ready Wrn."
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd") '"Dis.Stop On Ldd."

#Region " Event Logs Enable "

            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict("EventLogsEnable") '"Event Logs Enable"

            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict("PGMEntrance") '"PGM Entrance"
            ChckBx_Cnfg_EvntPrdc.Text = languageDict("Periodic") '"Periodic"
            ChckBx_Cnfg_EvntMdChng.Text = languageDict("ModeChange") '"Mode Change"
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict("ShutDown") '"ShutDown"
            ChckBx_Cnfg_EvntLdDmp.Text = languageDict("LoadDump") '"Load Dump"
            ChckBx_Cnfg_EvntWrn.Text = languageDict("Warning") '"Warning"
            ChckBx_Cnfg_EvntMnFail.Text = languageDict("MainsFail") '"Mains Fail"
            ChckBx_Cnfg_EvntEngStr.Text = languageDict("EngineStarted") '"Engine Started"
            ChckBx_Cnfg_EvntGnsOnLd.Text = languageDict("GensetOnLoad") '"Genset On Load"
            ChckBx_Cnfg_EvntMnRstr.Text = languageDict("MainsRestore") '"Mains Restore"
            ChckBx_Cnfg_EvntEngStp.Text = languageDict("EngineStopped") '"Engine Stopped"
            ChckBx_Cnfg_EvntGnsOffLd.Text = languageDict("GensetOffLoad") '"Genset Off Load"

#End Region 'Event Logs Enable

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - OPTIONS

#Region " CONFIGURATION SAYFASI - 0001.MODULE - TIMERS "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgTmr.Text = languageDict("Timers") '"Timers"

            GrpBx_Cnfg_Mdl_AlrmTmr.Text = languageDict("AlarmTimers") '"Alarm Timers"
            ChckBx_Cnfg_IntAlrmRly.Text = languageDict("InternittentAlarmRelay") '"Internittent Alarm Relay"
            Lbl_Cnfg_FltHldOf.Text = languageDict("FaultHoldOff") '"Fault Hold Off"
            Lbl_Cnfg_FltHldOf_Unt.Text = languageDict("sec") '"sec"

#Region " RESET MODES "
            Lbl_Cnfg_AlrmRly.Text = languageDict("AlarmRelay") '"Alarm Relay"
            Lbl_Cnfg_AlrmRly_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_FlshRlyOn.Text = languageDict("FlashingRelayOn") '"Flashing Relay On"
            Lbl_Cnfg_FlshRlyOn_Unt.Text = languageDict("min") '"min"
            Lbl_Cnfg_FlshRlyOff.Text = languageDict("FlashingRelayOff") '"Flashing Relay Off"
            Lbl_Cnfg_FlshRlyOff_Unt.Text = languageDict("min") '"min"
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual") '"Dual"
            ' Ten spaces follow the translated text and become part of Text, so they count in its
            ' measured width. Editing the dictionary entry cannot remove them.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Text = languageDict("DualEquAging") & "          " '"Dual Equ Aging "

#End Region 'RESET MODES

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - TIMERS

#Region " CONFIGURATION SAYFASI - 0001.MODULE - EXERCISE "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgExc.Text = languageDict("Exercise") '"Exercise"

            'SETTINGS
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings") '"Settings"
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled") '"Enabled"
            ChckBx_Cnfg_MdExrOnLd.Text = languageDict("OnLoad") '"On Load")

            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period") '"Period"
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week") '"Week"
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day") '"Day"

            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime") '"Start Time"
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration") '"Duration"

            ' Weekly is index 0 and Monthly is index 1.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly") '"Weekly"
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly") '"Monthly"

            ' Each of the seven week combos gets the same four entries, 1.Week at index 0, so each
            ' must already hold four items.
            CmbBx_Cnfg_MdExrWk1.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk1.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk1.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk1.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk2.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk2.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk2.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk2.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk3.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk3.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk3.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk3.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk4.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk4.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk4.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk4.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk5.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk5.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk5.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk5.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk6.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk6.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk6.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk6.Items(3) = languageDict("4.Week") '"4. Week"

            CmbBx_Cnfg_MdExrWk7.Items(0) = languageDict("1.Week") '"1. Week"
            CmbBx_Cnfg_MdExrWk7.Items(1) = languageDict("2.Week") '"2. Week"
            CmbBx_Cnfg_MdExrWk7.Items(2) = languageDict("3.Week") '"3. Week"
            CmbBx_Cnfg_MdExrWk7.Items(3) = languageDict("4.Week") '"4. Week"

            ' Day combos run from Monday at index 0 to Sunday at index 6, seven items each. That
            ' order is fixed here and differs from DayOfWeek: Sunday is 6 here but
            ' DayOfWeek.Sunday is 0.
            CmbBx_Cnfg_MdExrDay1.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay1.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay1.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay1.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay1.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay1.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay1.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay2.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay2.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay2.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay2.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay2.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay2.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay2.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay3.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay3.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay3.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay3.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay3.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay3.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay3.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay4.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay4.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay4.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay4.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay4.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay4.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay4.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay5.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay5.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay5.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay5.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay5.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay5.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay5.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay6.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay6.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay6.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay6.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay6.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay6.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay6.Items(6) = languageDict("Sunday") '"Sunday"

            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday") '"Monday"
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday") '"Tuesday"
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday") '"Wednesday"
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday") '"Thursday"
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday") '"Friday"
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday") '"Saturday"
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday") '"Sunday"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - EXERCISE

#Region " CONFIGURATION SAYFASI - 0001.MODULE - SCHEDULER "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgSchdl.Text = languageDict("Scheduler") '"Scheduler"

            GrpBx_Cnfg_Mdl_WklySch.Text = languageDict("WeeklySchedule") '"Weekly Schedule"

            ' The weekly schedule labels reuse the day entries of the exercise combos.
            Lbl_Cnfg_WklySch_Mon.Text = languageDict("Monday") '"Monday"
            Lbl_Cnfg_WklySch_Tue.Text = languageDict("Tuesday") '"Tuesday"
            Lbl_Cnfg_WklySch_Wed.Text = languageDict("Wednesday") '"Wednesday"
            Lbl_Cnfg_WklySch_Thu.Text = languageDict("Thursday") '"Thursday"
            Lbl_Cnfg_WklySch_Fri.Text = languageDict("Friday") '"Friday"
            Lbl_Cnfg_WklySch_Sat.Text = languageDict("Saturday") '"Saturday"
            Lbl_Cnfg_WklySch_Sun.Text = languageDict("Sunday") '"Sunday"

            ' Every On button reads AllAuto and every Off button reads AllOff, one entry each for
            ' all seven days.
            Btn_Schdl_MonAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_MonAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_TueAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_TueAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_WedAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_WedAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_ThuAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_ThuAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_FriAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_FriAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_SatAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_SatAllOff.Text = languageDict("AllOff") '"All Off"
            Btn_Schdl_SunAllOn.Text = languageDict("AllAuto") '"All Auto"
            Btn_Schdl_SunAllOff.Text = languageDict("AllOff") '"All Off"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - SCHEDULER

#Region " CONFIGURATION SAYFASI - 0001.MODULE - REMOTE BATTERY "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgRmtBattery.Text = languageDict("RemoteBattery") '"Remote Battery"

            GrpBx_Cnfg_RmtBatt1.Text = languageDict("RemoteBattery") '"Remote Battery"
            Label18.Text = languageDict("ChargeTmr") '"Charge Tmr.:"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - REMOTE BATTERY

#Region " CONFIGURATION SAYFASI - 0001.MODULE - TIME "
            'SEKME BAŞLIĞI
            TbPg_DevCnfgTime.Text = languageDict("Time") '"Time"

            'DEVICE TIME ADJUST
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust") '"Device Time Adjust"
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime") '"PC Time"
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime") '"User Time"
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set") '"Set"

            'LOCAL TIME ZONE
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") & " " & languageDict("Time") '"Local Time"
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone") '"Local Time Zone"
            ' hour is also the unit entry for the service-hour labels.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour") '"hr"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - TIME

#Region " CONFIGURATION SAYFASI - 0001.MODULE - DATA LOGGING "

            'SEKME BAŞLIĞI
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging") '"Data Logging"

            'DATA LOGGING
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging") '"Data Logging"
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period") '"Period"
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0001.MODULE - DATA LOGGING

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - TOPOLOGY "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgCnt.Text = languageDict("Topology") '"Topology"

            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType") '"Connection Type"
            ChckBx_Cnfg_Gens_PhsOrdr.Text = languageDict("PhaseOrderCheck") '"Phase Order Check")

            ' There are eight connection types at indexes 0-7. The Mains topology combo reads the
            ' same keys in the same order, so both combos must already hold eight items.
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2") '"2Phase 3 Wire L1-L2"
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3") '"2Phase 3 Wire L1-L3"
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("3Phase3Wire") '"3Phase 3 Wire"
            CmbBx_Cnfg_Gens_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT") '"3Phase 3 Wire(L1-L2)CT"
            CmbBx_Cnfg_Gens_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT") '"3Phase 3 Wire(L1-L3)CT"
            CmbBx_Cnfg_Gens_ConTyp.Items(5) = languageDict("3Phase4WireStar") '"3Phase 4 Wire Star"
            CmbBx_Cnfg_Gens_ConTyp.Items(6) = languageDict("3Phase4WireDelta") '"3 Phase 4 Wire Delta"
            CmbBx_Cnfg_Gens_ConTyp.Items(7) = languageDict("SinglePhase2Wire") '"Single Phase 2 Wire"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - TOPOLOGY

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - OPTIONS "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgOpt.Text = languageDict("Options") '"Options"

            'PRIMARY VALUES
            GrpBx_Cnfg_Gens_NomVal1.Text = languageDict("PrimaryValues") '"Primary Values"
            Lbl_Cnfg_GnNomVlt1.Text = languageDict("NominalVoltage") '"Nominal Voltage"
            ' VPh-N is reused as the unit text on primary, secondary and tertiary values and on
            ' the Display page.
            Lbl_Cnfg_GnNomVlt1_Unt.Text = languageDict("VPh-N") '"V(Ph-N)"
            Lbl_Cnfg_GnNomVltPhPh1.Text = languageDict("NominalVoltage") '"Nominal Voltage"
            Lbl_Cnfg_GnNomFrq1.Text = languageDict("NominalFrequency") '"Nominal Frequency"
            Lbl_Cnfg_GnNomFrq1_Unt.Text = languageDict("Hz") '"Hz"

            'SECONDARY VALUES
            GrpBx_Cnfg_Gens_NomVal2.Text = languageDict("SecondaryValues") '"Secondary Values"
            Lbl_Cnfg_GnNomVlt2.Text = languageDict("NominalVoltage") '"Nominal Voltage"
            Lbl_Cnfg_GnNomVlt2_Unt.Text = languageDict("VPh-N") '"V(Ph-N)"
            Lbl_Cnfg_GnNomVltPhPh2.Text = languageDict("NominalVoltage") '"Nominal Voltage"
            Lbl_Cnfg_GnNomFrq2.Text = languageDict("NominalFrequency") '"Nominal Frequency"
            Lbl_Cnfg_GnNomFrq2_Unt.Text = languageDict("Hz") '"Hz"

            'TERTIARY VALUES
            GroupBox1.Text = languageDict("TertiaryValues") '"Tertiary Values"
            Label229.Text = languageDict("NominalVoltage") '"Nominal Voltage")
            Label224.Text = languageDict("VPh-N") '"V(Ph - N )")
            Label207.Text = languageDict("NominalVoltage") '"Nominal Voltage")
            Label223.Text = languageDict("NominalFrequency") '"Nominal Frequency")
            Label222.Text = languageDict("Hz") '"Hz")

            'VOLTAGE TRANSFORMEER
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer") '"Voltage Transformer"
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio") '"Ratio"

            'HYSTERESIS
            GrpBx_Cnfg_Gens_Hyst.Text = languageDict("Hysteresis") '"Hysteresis"
            Lbl_Cnfg_GnVltHys.Text = languageDict("Voltage") '"Voltage"
            Lbl_Cnfg_GnVltHys_Unt.Text = languageDict("VPh-N") '"V(ph-N)"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - OPTIONS

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - DISPLAY "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgDsp.Text = languageDict("Display") '"Display"

            'DISPLAYED VALUES
            GrpBx_Cnfg_Gens_DispVals.Text = languageDict("DisplayedValues") '"Displayed Values"

            ' Param.Values and DisplayedValues are column captions. DisplayedValues is also the
            ' group caption just above.
            Lbl_Cnfg_GnPrmVal_Cap.Text = languageDict("Param.Values") '"Param.Values"
            Lbl_Cnfg_GnTrfRatio_Cap.Text = languageDict("VoltageXFMRRatio") '"Voltage XFMR Ratio"
            Lbl_Cnfg_GnDspVal_Cap.Text = languageDict("DisplayedValues") '"Displayed Values"
            Lbl_Cnfg_DispVals_NVlt1.Text = languageDict("NominalVoltage-1") '"Nominal Voltage-1"
            Lbl_Cnfg_GnNomVlt1_DspUnt.Text = languageDict("VPh-N") '"V(Ph-N)"
            Lbl_Cnfg_DispVals_NVlt2.Text = languageDict("NominalVoltage-2") '"Nominal Voltage-2"
            Lbl_Cnfg_GnNomVlt2_DspUnt.Text = languageDict("VPh-N") '"V(Ph-N)"
            Label116.Text = languageDict("NominalVoltage-3") '"Nominal Voltage-3"
            Label115.Text = languageDict("VPh-N") '"V(Ph-N)"
            Lbl_Cnfg_DispVals_HysVlt.Text = languageDict("HysteresisVoltage") '"Hysteresis Voltage"
            Lbl_Cnfg_GnVltHys_DspUnt.Text = languageDict("VPh-N") '"V(Ph-N)"
            Lbl_Cnfg_DispVals_CrnkCVlt.Text = languageDict("CrunkCuttingVoltage") '"Crunk Cutting Voltage"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - DISPLAY

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - TIMERS "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgTmr.Text = languageDict("Timers")

            'TIMERS
            GrpBx_Cnfg_Gens_Tmrs.Text = languageDict("Timers") '"Timers"
            Lbl_Cnfg_GnVltFl_Tmr.Text = languageDict("VoltageFail") '"Voltage Fail"
            Lbl_Cnfg_GnVltFl_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnFrqFl_Tmr.Text = languageDict("FrequencyFail") '"Frequency Fail"
            Lbl_Cnfg_GnFrqFl_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnRevPow_Tmr.Text = languageDict("ReversePower") '"Reverse Power"
            Lbl_Cnfg_GnRevPow_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnOvrLd_Tmr.Text = languageDict("OverLoad") '"Over Load"
            Lbl_Cnfg_GnOvrLd_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnLnWait_Tmr.Text = languageDict("MainsWaitTmr") '"Mains Wait Tmr."
            Lbl_Cnfg_GnLnWait_Tmr_Unt.Text = languageDict("sec") '"sec"

            'DELAYS
            GrpBx_Cnfg_Gens_Dlys.Text = languageDict("Delays") '"Delays"
            Lbl_Cnfg_GnLdAd_Dly.Text = languageDict("LoadAdd") '"Load Add."
            Lbl_Cnfg_GnLdAd_Dly_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnLdAdSb_Dly.Text = languageDict("LoadAdd-Substract") '"Load Add-Substract"
            Lbl_Cnfg_GnLdAdSb_Dly_Unt.Text = languageDict("min") '"min"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - TIMERS

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - VOLTAGE "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")

            'VOLTAGE LIMITS
            GrpBx_Cnfg_Gens_VltLim.Text = languageDict("VoltageLimit") '"Voltage Limit"
            Lbl_Cnfg_GnLVltShd.Text = languageDict("LowVoltageShutdown") '"LowVoltageShutdown"
            Lbl_Cnfg_GnLVltWrn.Text = languageDict("LowVoltageWarning") '"Low Voltage Warning"
            Lbl_Cnfg_GnHVltWrn.Text = languageDict("HighVoltageWarning") '"High Voltage Warning"
            Lbl_Cnfg_GnHVltShd.Text = languageDict("HighVoltageShutdown") '"High Voltage Shutdown"

            ' This second set of labels reads the same four limit keys as the first set above.
            Label201.Text = languageDict("LowVoltageShutdown") '"Low Voltage ShutDown "
            Label204.Text = languageDict("LowVoltageWarning") '"Low Voltage Warning "
            Label203.Text = languageDict("HighVoltageWarning") '"High Voltage Warning "
            Label202.Text = languageDict("HighVoltageShutdown") '"Hıgh Voltage Shutdown "

            ' V1, V2 and V3 each have their own Ph-N and Ph-Ph keys. The Mains voltage page reads
            ' the same six keys.
            Lbl_Cnfg_GnVltLim_UntLN.Text = languageDict("V1Ph-N") '"V1 (Ph-N)"
            Lbl_Cnfg_GnVltLim_UntLL.Text = languageDict("V1Ph-Ph") '"V1 (Ph-Ph)"
            Label177.Text = languageDict("V2Ph-N") '"V2 (Ph-N)"
            Label142.Text = languageDict("V2Ph-Ph") '"V2 (Ph-Ph)"
            Label88.Text = languageDict("V3Ph-N") '"V3 (Ph-N)"
            Label86.Text = languageDict("V3Ph-Ph") '"V3 (Ph-Ph)"

            'VOLTAGE FAIL
            GrpBx_Cnfg_Gens_VltFail.Text = languageDict("VoltageFail") '"Voltage Fail"
            Lbl_Cnfg_GnVltFlTmr.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_GnVltFlTmr_Unt.Text = languageDict("sec") '"sec"

            'UNBALANCE SITUATION
            GrpBx_Cnfg_Gens_VltUnbSts.Text = languageDict("UnbalanceSituation") '"Unbalance Situation"
            Lbl_Cnfg_GnUnBlVlt.Text = languageDict("Voltage") '"Voltage"
            Lbl_Cnfg_GnUnBlAct.Text = languageDict("Action") '"Action"

            ' In this combo index 0 is None, but in the over-current combo below index 0 is
            ' ShutDown. Equal indexes in different combos therefore do not mean equal actions.
            CmbBx_Cnfg_GnUnBlAct.Items(0) = languageDict("None") '"None"
            CmbBx_Cnfg_GnUnBlAct.Items(1) = languageDict("ShutDown") '"ShutDown"
            CmbBx_Cnfg_GnUnBlAct.Items(2) = languageDict("LoadDump") '"Load Dump"
            CmbBx_Cnfg_GnUnBlAct.Items(3) = languageDict("Warning") '"Warning"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - VOLTAGE

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - FREQUENCY "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgFrq.Text = languageDict("Frequency") ' Frequency"

            'FREQUENCY LIMIT
            GrpBx_Cnfg_Gens_FrqLim.Text = languageDict("FrequencyLimit") '"Frequency Limit"

            Lbl_Cnfg_GnLFrqShd.Text = languageDict("LowFrequencyShutdown") '"Low Frequency Shutdown"
            Lbl_Cnfg_GnLFrqWrn.Text = languageDict("LowFrequencyWarning") '"Low Frequency Warning"
            Lbl_Cnfg_GnHFrqWrn.Text = languageDict("HighFrequencyWarning") '"High Frequency Warning"
            Lbl_Cnfg_GnHFrqShd.Text = languageDict("HighFrequencyShutdown") '"High Frequency Shutdown"
            ' Hz-1, Hz-2 and Hz-3 are keys distinct from Hz used elsewhere. The dictionary needs
            ' all three even if their text is the same. The Mains frequency page reads the same
            ' three keys.
            Lbl_Cnfg_GnFrqLim_Unt.Text = languageDict("Hz-1") '"Hz"

            Label232.Text = languageDict("Hz-2") '"Hz"
            Label238.Text = languageDict("Hz-3") '"Hz"

            'FREQUENCY FAIL
            GrpBx_Cnfg_Gens_FrqFail.Text = languageDict("FrequencyFail") '"Frequency Fail"
            Lbl_Cnfg_GnFrqFlTmr.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_GnFrqFlTmr_Val.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - FREQUENCY

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - CURRENT "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgCur.Text = languageDict("Current") '"Current"

            'CURRENT TRANSFORMER
            GrpBx_Cnfg_Gens_CurTrf.Text = languageDict("CurrentTransformer") '"Current Transformer"
            Lbl_Cnfg_GnCTPrm.Text = languageDict("Primary") '"Primary"
            Lbl_Cnfg_GnCTSec.Text = languageDict("Secondary") '"Secondary"

            'CURRENT LIMIT
            GrpBx_Cnfg_Gens_Over.Text = languageDict("CurrentLimit") '"Current Limit"
            Lbl_Cnfg_GnOvrCur1.Text = languageDict("OverCurrent1") '"OverCurrent 1"
            Lbl_Cnfg_GnOvrCur2.Text = languageDict("OverCurrent2") '"OverCurrent 2"
            Label89.Text = languageDict("OverCurrent3") '"OverCurrent 3"
            Lbl_Cnfg_GnOvrCurMul.Text = languageDict("OverCurrentIDMTMultiplier") '"OverCurrent IDMT Multiplier"
            Lbl_Cnfg_GnOvrCurAct.Text = languageDict("OverCurrAlmLvl") '"Over Curr. Alm. Lvl."

            ' This combo has only two entries: ShutDown at 0 and LoadDump at 1.
            CmbBx_Cnfg_GnOvrCurAct.Items(0) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_GnOvrCurAct.Items(1) = languageDict("LoadDump") '"Load Dump"

            'UNBALANCE LIMIT
            GrpBx_Cnfg_Gens_CurUnbSts.Text = languageDict("UnbalanceLimit") '"Unbalance Limit"
            Lbl_Cnfg_GnUnBlCur.Text = languageDict("Current") '"Current"
            Lbl_Cnfg_GnUnBlCurAct.Text = languageDict("Action") '"Action"

            CmbBx_Cnfg_GnUnBlCurAct.Items(0) = languageDict("None") '"None"
            CmbBx_Cnfg_GnUnBlCurAct.Items(1) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_GnUnBlCurAct.Items(2) = languageDict("LoadDump") '"Load Dump")
            CmbBx_Cnfg_GnUnBlCurAct.Items(3) = languageDict("Warning") '"Warning"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - CURRENT

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - LOAD "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgLoad.Text = languageDict("Load") '"Load"

            'REVERSE POWER
            GrpBx_Cnfg_Gens_RevPow.Text = languageDict("ReversePower") '"Reverse Power"
            Lbl_Cnfg_GnRvPwWrn.Text = languageDict("Warning") '"Warning"
            Lbl_Cnfg_GnRvPwLdDmp.Text = languageDict("LoadDump") '"Load Dump"
            Lbl_Cnfg_GnRvPwTmr.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_GnRvPwTmr_Unt.Text = languageDict("sec") '"sec"

            'OVER LOAD
            GrpBx_Cnfg_Gens_OvrLd.Text = languageDict("OverLoad") '"Over Load"
            Lbl_Cnfg_GnOvrLdLDmp.Text = languageDict("Limit") '"Limit"
            Lbl_Cnfg_GnOvrLdTmr.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_GnOvrLdTmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnOvrLdWarnLimit.Text = languageDict("OverLoadWarnLimit") '"OverLoad Warn Limit"

            'MULTI LOAD MANAGEMENT
            GrpBx_Cnfg_Gens_LdShd.Text = languageDict("LoadManagement") '"Load Management"
            Lbl_Cnfg_GnLdShLLim.Text = languageDict("LoadShdLowLmt") '"Load Shd.Low Lmt."
            Lbl_Cnfg_GnLdShHLim.Text = languageDict("LoadShdHighLmt") '"Load Shd.High Lmt."
            Lbl_Cnfg_GnLdShAdDly.Text = languageDict("LoadAddDelay") '"Load Add Delay"
            Lbl_Cnfg_GnLdShAdDly_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnLdShAdSbDly.Text = languageDict("LoadAdd-SubstractDelay") '"Load Add-Substract Delay"
            Lbl_Cnfg_GnLdShAdSbDly_Unt.Text = languageDict("min") '"min"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - LOAD

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - MULTI LOAD MANAGEMENT "

            'SEKME BAŞLIĞI
            TbPg_GensCnfgMulLoad.Text = languageDict("LoadManagement") '"Load Management"

            'MULTI LOAD MANAGEMENT
            GrpBx_Cnfg_Gens_MulLd.Text = languageDict("MultiLoadManagement") '"Multi Load Management"
            ' The caption keys are applied as written to these controls; their names and keys do
            ' not follow the same Add and Substract pattern.
            Lbl_Cnfg_GnLdAd1.Text = languageDict("MultiLoadSubstract") '"Multi Load Substract"
            Lbl_Cnfg_GnLdSb1.Text = languageDict("MultiLoadAdd") '"Multi Load Add"
            Lbl_Cnfg_GnLdSb4.Text = languageDict("MultiLoadSubstractionStart") '"Multi Load Substraction Start"
            Lbl_Cnfg_GnLdSb4_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnLdAd5.Text = languageDict("MultiLoadSubstractionWait") '"Multi Load Substraction Wait"
            Lbl_Cnfg_GnLdAd5_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnLdSb5.Text = languageDict("MultiLoadAddStart") '"Multi Load Add Start"
            Lbl_Cnfg_GnLdSb5_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnMulLdDly.Text = languageDict("MultiLoadAddWait") '"Multi Load Add Wait"
            Lbl_Cnfg_GnMulLdDly_Unt.Text = languageDict("sec") '"sec"


#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR -MULTI LOAD MANAGEMENT

#Region " CONFIGURATION SAYFASI - 0002.GENERATOR - CIRCUIT BRAKER "

            'SEKME BAŞLIĞI
            TbPg_GensetCnfgCircuitBraker.Text = languageDict("ContactorBlock") '"Contactor Block"

            GrpBx_CircuitBraket_Timers.Text = languageDict("ContactorBlock") '"Contactor Block"
            Lbl_Cnfg_GnCntcTrns_Tmr.Text = languageDict("ContactorTimer") '"Contactor Timer"
            Lbl_Cnfg_GnCntcTrns_Tmr_Unt.Text = languageDict("sec") '"sec"

            GroupBox3.Text = languageDict("Options") '"Options"
            Label199.Text = languageDict("GCBAuxiliaryAlarmLevel") '"GCB Auxiliary Alarm Level"

            ' LoadDump is index 0 and Warning is index 1. The Mains contactor combo uses the same
            ' order.
            CmbBx_GensetCBAuxAlarmLevel.Items(0) = languageDict("LoadDump") '"Load Dump"
            CmbBx_GensetCBAuxAlarmLevel.Items(1) = languageDict("Warning") '"Warning"

            Lbl_Cnfg_GnCntcOpClFl_Tmr.Text = languageDict("ContactorFailTmr") '"Contactor Fail Tmr."
            Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt.Text = languageDict("sec") '"sec"

            GroupBox4.Text = languageDict("CircuitBraker") '"Circuit Braker"
            Lbl_Cnfg_GnCntcClPls_Tmr.Text = languageDict("CBClsPls") '"CB Cls.Pls."
            Lbl_Cnfg_GnCntcClPls_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnCntcOpPls_Tmr.Text = languageDict("CBOpnPls") '"CB Opn.Pls."
            Lbl_Cnfg_GnCntcOpPls_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_GnCntcUVCoil_Tmr.Text = languageDict("UnderVoltTmr") '"UnderVolt.Tmr."
            Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0002.GENERATOR - CIRCUIT BRAKER

#Region " CONFIGURATION SAYFASI - 0003.MAINS - TOPOLOGY "

            'SEKME BAŞLIĞI
            TbPg_MainsCnfgCnt.Text = languageDict("Topology") '"Topology"

            'CONNECTION TYPE
            GrpBx_Cnfg_Mains_ConTyp.Text = languageDict("ConnectionType") '"Connection Type"
            ChckBx_Cnfg_Mains_PhsOrdr.Text = languageDict("PhaseOrderCheck") '"Phase Order Check"

            ' The same eight keys, in the same order, as the generator connection combo.
            CmbBx_Cnfg_Mains_ConTyp.Items(0) = languageDict("2Phase3WireL1-L2") '"2Phase 3 Wire L1-L2"
            CmbBx_Cnfg_Mains_ConTyp.Items(1) = languageDict("2Phase3WireL1-L3") '"2Phase 3 Wire L1-L3"
            CmbBx_Cnfg_Mains_ConTyp.Items(2) = languageDict("3Phase3Wire") '"3Phase 3 Wire"
            CmbBx_Cnfg_Mains_ConTyp.Items(3) = languageDict("3Phase3WireL1-L2CT") '"3Phase 3 Wire(L1-L2)CT"
            CmbBx_Cnfg_Mains_ConTyp.Items(4) = languageDict("3Phase3WireL1-L3CT") '"3Phase 3 Wire(L1-L3)CT"
            CmbBx_Cnfg_Mains_ConTyp.Items(5) = languageDict("3Phase4WireStar") '"3Phase 4 Wire Star"
            CmbBx_Cnfg_Mains_ConTyp.Items(6) = languageDict("3Phase4WireDelta") '"3 Phase 4 Wire Delta"
            CmbBx_Cnfg_Mains_ConTyp.Items(7) = languageDict("SinglePhase2Wire") '"Single Phase 2 Wire"

#End Region 'CONFIGURATION SAYFASI - 0003.MAINS - TOPOLOGY

#Region " CONFIGURATION SAYFASI - 0003.MAINS - TIMERS "

            'SEKME BAŞLIĞI
            TbPg_MainsCnfgTmr.Text = languageDict("Timers") '"Timers"

            'TIMERS
            GrpBx_Cnfg_Mains_Tmrs.Text = languageDict("Timers") '"Timers"
            Lbl_Cnfg_MnVltFl_Tmr.Text = languageDict("VoltageFail") '"VoltageFail"
            Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_MnFrqFl_Tmr.Text = languageDict("FrequencyFail") '"FrequencyFail"
            Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0003.MAINS - TIMERS

#Region " CONFIGURATION SAYFASI - 0003.MAINS - VOLTAGE "

            'SEKME BAŞLIĞI
            TbPg_MainsCnfgVolt.Text = languageDict("Voltage") '"Voltage"

            'VOLTAGE LIMIT
            GrpBx_Cnfg_Mains_VltLim.Text = languageDict("VoltageLimit") '"Voltage Limit"
            Lbl_Cnfg_MnLVltLim.Text = languageDict("LowVoltage") '"LowVoltage"
            Lbl_Cnfg_MnHVltLim.Text = languageDict("HighVoltage") '"High Voltage"
            Lbl_Cnfg_MnVltDrp.Text = languageDict("InstMainsDrpOut") '"Inst. Mains Drop Out"

            Label191.Text = languageDict("LowVoltage") '"Low Voltage"
            Label189.Text = languageDict("HighVoltage") '"High Voltage"
            Label190.Text = languageDict("DropOut") '"Drop Out"

            ' The same six V1-V3 keys as the generator voltage page.
            Lbl_Cnfg_VltLim_Unt1.Text = languageDict("V1Ph-N") '"V1(Ph-N)"
            Lbl_Cnfg_VltLim_Unt2.Text = languageDict("V1Ph-Ph") '"V1(Ph-Ph)"
            Label211.Text = languageDict("V2Ph-N") '"V2(Ph-N)"
            Label209.Text = languageDict("V2Ph-Ph") '"V2(Ph-Ph)"
            Label219.Text = languageDict("V3Ph-N") '"V3(Ph-N)"
            Label218.Text = languageDict("V3Ph-Ph") '"V3(Ph-Ph)"

            'VOLTAGE FAIL
            GrpBx_Cnfg_Mains_VltFail.Text = languageDict("VoltageFail") '"Voltage Fail"
            Lbl_Cnfg_MnVltFl.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_MnVltFl_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0003.MAINS - VOLTAGE

#Region " CONFIGURATION SAYFASI - 0003.MAINS - FREQUENCY "

            'SEKME BAŞLIĞI
            TbPg_MainsCnfgFrq.Text = languageDict("Frequency") '"Frequency"

            'FREQUENCY LIMIT
            GrpBx_Cnfg_Mains_FrqLim.Text = languageDict("FrequencyLimit") '"Frequency Limit"
            Lbl_Cnfg_FrqLLim.Text = languageDict("LowFrequency") '"Low Frequency"
            Lbl_Cnfg_FrqHLim.Text = languageDict("HighFrequency") '"High Frequency"

            Label242.Text = languageDict("Hz-1") '"Hz"
            Label234.Text = languageDict("Hz-2") '"Hz"
            Label228.Text = languageDict("Hz-3") '"Hz"

            'FREQUENCY FAIL
            GrpBx_Cnfg_Mains_FrqFail.Text = languageDict("FrequencyFail") '"Frequency Fail"
            Lbl_Cnfg_FrqFlTmr.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_FrqFlTmr_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0003.MAINS - FREQUENCY

#Region " CONFIGURATION SAYFASI - 0003.MAINS - CONTACTOR BLOCK "

            'SEKME BAŞLIĞI
            TbPg_MainsContactorBlock.Text = languageDict("ContactorBlock") '"Contactor Block"

            ' The Mains contactor block reuses every key of the generator contactor block.
            GroupBox2.Text = languageDict("ContactorBlock") '"Contactor Block"

            Label247.Text = languageDict("ContactorTimer") '"Contactor Timer"
            Label246.Text = languageDict("sec") '"sec"

            GrpBx_Mains_ContactorBlockOptions.Text = languageDict("Options") '"Options"
            Label206.Text = languageDict("MCBAuxiliaryAlarmLevel") '"MCB Auxiliary Alarm Level"

            CmbBx_MainsCBAuxAlarmLevel.Items(0) = languageDict("LoadDump") '"Load Dump"
            CmbBx_MainsCBAuxAlarmLevel.Items(1) = languageDict("Warning") '"Warning"

            Label241.Text = languageDict("ContactorFailTmr") '"Contactor Fail Tmr."
            Label233.Text = languageDict("sec") '"sec"

            GroupBox5.Text = languageDict("CircuitBraker") '"Circuit Braker"

            Label245.Text = languageDict("CBClsPls") '"CB Cls.Pls."
            Label240.Text = languageDict("sec") '"sec"
            Label244.Text = languageDict("CBOpnPls") '"CB Opn.Pls."
            Label237.Text = languageDict("sec") '"sec"
            Label243.Text = languageDict("UnderVoltTmr") '"UnderVolt.Tmr."
            Label236.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0003.MAINS - CONTACTOR BLOCK

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - OPTIONS "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            '"Options"

            'SPEED
            GrpBx_Cnfg_Eng_NomVal1.Text = languageDict("Speed") '"Speed"

            ' Each nominal speed reads its own key, NomRPM1 to NomRPM3, while all three units
            ' share Rpm.
            Lbl_Cnfg_Rpm1.Text = languageDict("NomRPM1") '"Nom. RPM"
            Lbl_Cnfg_Rpm1_Unt.Text = languageDict("Rpm") '"Rpm"
            Lbl_Cnfg_Rpm2.Text = languageDict("NomRPM2") '"Nom. RPM"
            Lbl_Cnfg_Rpm2_Unt.Text = languageDict("Rpm") '"Rpm"
            Label121.Text = languageDict("NomRPM3") '"Nom. RPM"
            Label110.Text = languageDict("Rpm") '"Rpm"

            'HEATING
            GrpBx_Cnfg_Eng_Heat.Text = languageDict("Heating") '"Heating"
            Lbl_Cnfg_HtTemp.Text = languageDict("Temperature") '"Temperature"

            'STARTS
            GrpBx_Cnfg_Eng_Strts.Text = languageDict("Starts") '"Starts"
            Lbl_Cnfg_StrtNum.Text = languageDict("Number") '"Number"

            'HEATING METHOD
            GrpBx_Cnfg_Eng_HeatMth.Text = languageDict("HeatingMethod") '"Heating Method"
            RdBtn_Cnfg_HtMth_Tmr.Text = languageDict("Timer") '"Timer"
            RdBtn_Cnfg_HtMth_Tmp.Text = languageDict("TimerAndTemperature") '"Timer and Temperature"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - OPTIONS

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - TIMERS "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgTmr.Text = languageDict("Timers") '"Timers"

            'TIMERS

            GrpBx_Cnfg_Eng_Tmrs.Text = languageDict("Timers") '"Timers"

            Lbl_Cnfg_BatVltFail_Tmr.Text = languageDict("BatteryVoltageFail") '"Battery Voltage Fail"
            Lbl_Cnfg_RpmFail_Tmr.Text = languageDict("RPMFail") '"RPM Fail"
            Lbl_Cnfg_FlWait_Tmr.Text = languageDict("EngineStartDelay") '"Engine Start Delay"
            Lbl_Cnfg_Prht_Tmr.Text = languageDict("Preheat") '"Preheat"
            Lbl_Cnfg_Crnk_Tmr.Text = languageDict("Cranking") '"Cranking"
            Lbl_Cnfg_WtSqCrnk_Tmr.Text = languageDict("WaitBtwnStr") '"Wait Btwn.Str."
            Lbl_Cnfg_EngHt_Tmr.Text = languageDict("EngineHeating") '"Engine Heating"
            Lbl_Cnfg_PriorToTransfer_Tmr.Text = languageDict("PreTransferDelay") '"Pre Transfer Delay"
            Lbl_Cnfg_ColDwn_Tmr.Text = languageDict("Cooldown") '"Cooldown"
            Lbl_Cnfg_StpSlnd_Tmr.Text = languageDict("StopSolenoid") '"Stop Solenoid"
            Lbl_Cnfg_Chk_Tmr.Text = languageDict("Choke") '"Choke"
            Lbl_Cnfg_IdlSpd_Tmr.Text = languageDict("RunIdleSpeed") '"Run Idle Speed"
            Lbl_Cnfg_IdlSpdStop_Tmr.Text = languageDict("StopIdleSpeed") '"Stop Idle Speed"
            Lbl_Cnfg_IdlHldOf_Tmr.Text = languageDict("IdleHold-Off") '"Idle Hold-Off"
            Lbl_Cnfg__GsSlnd_Tmr.Text = languageDict("GasSolenoid") '"Gas Solenoid"
            Lbl_Cnfg_ColFnOvrRn_Tmr.Text = languageDict("CoolantFanOverRun") '"Coolant Fan OverRun"
            Lbl_Cnfg_StrtReqTmOut_Tmr.Text = languageDict("StrtReqTimeout") '"StrtReqTimeout "

            ' Every timer unit here reads sec except Lbl_Cnfg_FlWait_Tmr_Unt, which reads min.
            Lbl_Cnfg_BatVltFail_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_RpmFail_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_FlWait_Tmr_Unt.Text = languageDict("min") '"min"
            Lbl_Cnfg_Prht_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_Crnk_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_WtSqCrnk_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_EngHt_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_PriotToTransfer_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_ColDwn_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_StpSlnd_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_Chk_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_IdlSpd_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_IdlSpdStop_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_IdlHldOf_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg__GsSlnd_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_ColFnOvrRn_Tmr_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_StrtReqTmOut_Tmr_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - TIMERS

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - SPEED "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgSpd.Text = languageDict("Speed") '"Speed"

            'RPM
            GrpBx_Cnfg_Eng_Rpm.Text = languageDict("Rpm") '"Rpm"
            Lbl_Cnfg_ShtDwnLLim_Rpm.Text = languageDict("ShtdwnLowLmt") '"ShtdwnLowLmt")
            Lbl_Cnfg_WrnLLim_Rpm.Text = languageDict("WarnLowLmt") '"WarnLowLmt")
            Lbl_Cnfg_WrnHLim_Rpm.Text = languageDict("WarnHighLmt") ' WarnHighLmt")
            Lbl_Cnfg_ShtDwnHLim_Rpm.Text = languageDict("ShtdwnHighLmt") ' ShtdwnHighLmt")

            Label188.Text = languageDict("ShutdownLowLimits") '"Shutdown Low Limits")
            Label187.Text = languageDict("WarningLowLimits") '"Warning Low Limits")
            Label180.Text = languageDict("WarningHighLimits") '"Warning High Limits")
            Label122.Text = languageDict("ShutdownHighLimits") '"Shutdown High Limits")
            ' Rpm-1, Rpm-2 and Rpm-3 are keys separate from the plain Rpm used for unit labels
            ' elsewhere. Each must exist in the dictionary.
            Lbl_Cnfg_RpmLim_Val.Text = languageDict("Rpm-1") '"Rpm")
            Label205.Text = languageDict("Rpm-2") '"Rpm")
            Label210.Text = languageDict("Rpm-3") '"Rpm")

            'RPM FAIL
            GrpBx_Cnfg_Eng_RpmFail.Text = languageDict("SpeedFail") '"Speed Fail"
            Lbl_Cnfg_FlTmr_Rpm.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_FlTmr_Rpm_Unt.Text = languageDict("sec") '"sec"

            'RPM OVER
            GrpBx_Cnfg_Eng_RpmOvr.Text = languageDict("OverSpeed") '"Over Speed"
            Lbl_Cnfg_OvrSpdOvrSht_Rpm.Text = languageDict("Overshoot") '"Overshoot"

            'RPM MEASSUREMENT
            GrpBx_Cnfg_Eng_RpmMeas.Text = languageDict("RPMMeasurement") '"RPM Measurement"
            ChckBx_RpmSns_FFreq.Text = languageDict("FromFrequency") '"From Frequency" 
            Lbl_PolNum_Rpm.Text = languageDict("AlternatorPolePair") '"Alternator Pole Pair"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - SPEED

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - MPU "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgMpu.Text = languageDict("MPU") ' "MPU"

            'MAGNETIC PICKUP
            GrpBx_Cnfg_Eng_MPU.Text = languageDict("MagneticPickup") ' Magnetic Pickup"
            ChckBx_LosSgnl_Chck.Text = languageDict("LossSgnChck") ' Loss Sgn. Chck."
            Lbl_LosSgnl_AlrmLvl.Text = languageDict("LossSgnAlmLev") 'Loss Sgn. Alm. Lev. "
            Lbl_Cnfg_LosSgnlDly_Mpu.Text = languageDict("LossSgnlDly") 'Loss Sgnl.Dly.
            Lbl_Cnfg_LosSgnlDly_Mpu_Unt.Text = languageDict("sec") '"sec")
            Lbl_Cnfg_CrnkThtCnt_Mpu.Text = languageDict("CrankTeethCount") '"Crank Teeth Count")

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - MPU

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - BATTERY "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgBat.Text = languageDict("Battery") '"Battery"

            'VOLTAGE LIMITS
            GrpBx_Cnfg_Eng_BatVltLim.Text = languageDict("VoltageLimits") '"Voltage Limits"
            Lbl_Cnfg_ShtDwnLVLim_Bat.Text = languageDict("LowVoltageShutdown") '"LowVoltageShutdown"
            Lbl_Cnfg_WrnLVLim_Bat.Text = languageDict("LowVoltageWarning") '"LowVoltageWarning"
            Lbl_Cnfg_WrnHVLim_Bat.Text = languageDict("HighVoltageWarning") '"HighVoltageWarning"
            Lbl_Cnfg_ShtDwnHVLim_Bat.Text = languageDict("HighVoltageShutdown") '"High Voltage Shutdown"

            Lbl_Cnfg_ShtDwnLVLim_Bat_Unt.Text = languageDict("Vdc") '"Vdc"
            Lbl_Cnfg_WrnLVLim_Bat_Unt.Text = languageDict("Vdc") '"Vdc"
            Lbl_Cnfg_WrnHVLim_Bat_Unt.Text = languageDict("Vdc") '"Vdc"
            Lbl_Cnfg_ShtDwnHVLim_Bat_Unt.Text = languageDict("Vdc") '"Vdc"

            'VOLTAGE FAIL
            GrpBx_Cnfg_Eng_BatVltFail.Text = languageDict("VoltageFail") '"VoltageFail"
            Lbl_Cnfg_VFlTmr_Bat.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_VFlTmr_Bat_Unt.Text = languageDict("sec") '"sec"

            'BATTERY CHARGE
            GrpBx_Cnfg_Eng_BatChrg.Text = languageDict("Battery") '"Battery"
            ' Charge run voltage and time share this group, whose caption reads the Battery entry.
            Lbl_Cnfg_Eng_BatChrgVlt.Text = languageDict("ChargeRunVoltage") '"Charge Run Volt."
            Lbl_Cnfg_Eng_BatChrgTmr.Text = languageDict("ChargeRunTime") '"Charge Run Time"
            Lbl_Cnfg_Eng_ChrgVlt_Unt.Text = languageDict("Vdc") '"Vdc")
            Lbl_Cnfg_Eng_ChrgTmr_Unt.Text = languageDict("min") '"min")

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - BATTERY

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - CHARGE "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgChrg.Text = languageDict("Charge") '"Charge"

            'CHARGE VOLTAGE
            GrpBx_Cnfg_Eng_ChrgVlt.Text = languageDict("ChargeVoltage") '"Charge Voltage"
            ChckBx_Cnfg_ChrgVlt_Inp.Text = languageDict("InputConnected") '"Input Connected"
            Lbl_Cnfg_VFlShtDwn_Chrg.Text = languageDict("LowChrgVoltShtdwn") '"LowChrgVoltShtdwn"
            Lbl_Cnfg_VFlWrn_Chrg.Text = languageDict("LowChrgVoltWarn") '"LowChrgVoltWarn"
            Lbl_Cnfg_VFlShtDwn_Chrg_Unt.Text = languageDict("Vdc") '"Vdc")
            Lbl_Cnfg_VFlWrn_Chrg_Unt.Text = languageDict("Vdc") '"Vdc")

            'CHARGE VOLTAGE FAIL
            GrpBx_Cnfg_Eng_ChrgVltFl.Text = languageDict("ChargeVoltageFail") '"Charge Voltage Fail"
            Lbl_Cnfg_VFlDly_Chrg.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_VFlDly_Chrg_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - CHARGE

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - CRANK "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgCrnk.Text = languageDict("Crank") '"Crank"

            'CRANK CUT
            GrpBx_Cnfg_Eng_CrnkCut.Text = languageDict("CrankCut") '"Crank Cut"
            Lbl_Cnfg_Vlt_CrnkCt.Text = languageDict("Voltage") '"Voltage"
            Lbl_Cnfg_Frq_CrnkCt.Text = languageDict("Frequency") '"Frequency"
            Lbl_Cnfg_Rpm_CrnkCt.Text = languageDict("Speed") '"Speed"
            Lbl_Cnfg_ChrgVlt_CrnkCt.Text = languageDict("ChargeVoltage") '"Charge Voltage"

            Lbl_Cnfg_Frq_CrnkCt_Unt.Text = languageDict("Hz") '"Hz"
            Lbl_Cnfg_Rpm_CrnkCt_Unt.Text = languageDict("Rpm") '"Rpm"
            Lbl_Cnfg_ChrgVlt_CrnkCt_Unt.Text = languageDict("Vdc") '"Vdc"

            'CRANK
            GrpBx_Cnfg_Eng_Crnk.Text = languageDict("Crank") '"Crank"
            Lbl_Cnfg_Tmr_Crnk.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_RestTmr_Crnk.Text = languageDict("RestTimer") '"Rest Timer"
            Lbl_Cnfg_Tmr_Crnk_Unt.Text = languageDict("sec") '"sec"
            Lbl_Cnfg_RestTmr_Crnk_Unt.Text = languageDict("sec") '"sec"

            'CRANK CUT WITH OIL PRESSURE
            GrpBx_Cnfg_Eng_CrnkCutOil.Text = languageDict("CrankCutWithOilPressure") '"Crank Cut With Oil Pressure"
            ChckBx_CrnkCtWOilPrs.Text = languageDict("Enable") '"Enable"
            Lbl_Cnfg_DlyOilPrs_CrnkC.Text = languageDict("Delay") '"Delay"
            Lbl_Cnfg_DlyOilPrs_CrnkC_Unt.Text = languageDict("sec") '"sec"

            'OIL PUMP
            GrpBx_Cnfg_Eng_CrnkOilPump.Text = languageDict("OilPump") '"Oil Pump"
            Lbl_Cnfg_Crnk_OilPumpStpPres.Text = languageDict("StopPressure") '"Stop Pressure"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - CRANK

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - FUEL "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgFuel.Text = languageDict("Fuel") '"Fuel"

            'FUEL PUMP
            GrpBx_Cnfg_Eng_FlPmp.Text = languageDict("Pump") '"Pump"
            Lbl_Cnfg_LLim_Pmp.Text = languageDict("LowLimit") '"Low Limit"
            Lbl_Cnfg_HLim_Pmp.Text = languageDict("HighLimit") '"High Limit"
            Lbl_Cnfg_FillOutTmr.Text = languageDict("FuelFillingTmr") '"Fuel Filling Tmr."
            Lbl_Cnfg_FillOutTmr_Unt.Text = languageDict("sec") '"sec"

            'FUEL TANK
            GrpBx_Cnfg_Eng_FlTnk.Text = languageDict("Tank") '"Tank"
            Lbl_Cnfg_Vlm_Tnk.Text = languageDict("Capacity") '"Capacity"
            Lbl_Cnfg_Vlm_Tnk_Unt.Text = languageDict("Lts") '"(Lts)"

            'FUEL CONSUMPTION
            GrpBx_Cnfg_Eng_FlCns.Text = languageDict("Consumption") '"Consumption"
            Lbl_Cnfg_Hrly_Cnsmp.Text = languageDict("Hourly") '"Hourly"

            'COUNTERS
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters") '"Counters"
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU") '"Fuel Countr Pulses from MPU"
            Label84.Text = languageDict("FuelLevCntUnit") '"Fuel Level Counter Unit"
            Label87.Text = languageDict("FuelPulseVol") '"Fuel Pulse Volume"
            ' Liter is index 0 and Gallon is index 1.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter") '"Liter"
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon") '"Gallon"
            Lbl_FuelCntType.Text = languageDict("FuelCntType") '"Fuel Counter Type"
            ' Filling is index 0 and Consumption is index 1. Consumption is also the group caption
            ' just above.
            CmbBx_FuelCntType.Items(0) = languageDict("Filling") '"Filling"
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption") '"Consumption"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - FUEL

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - COOLANT "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgCool.Text = languageDict("Coolant") '"Coolant"

            'COOLER
            GrpBx_Cnfg_Eng_Cooler.Text = languageDict("Cooler") '"Cooler"
            Lbl_Cnfg_TOn_Colr.Text = languageDict("Turn-On") '"Turn-On"
            Lbl_Cnfg_TOf_Colr.Text = languageDict("Turn-Off") '"Turn-Off"

            'HEATER
            GrpBx_Cnfg_Eng_Heater.Text = languageDict("Heater") '"Heater"
            Lbl_Cnfg_TOn_Htr.Text = languageDict("Turn-On") '"Turn-On"
            Lbl_Cnfg_TOf_Htr.Text = languageDict("Turn-Off") '"Turn-Off"

            'FAN OVERRUN
            GrpBx_Cnfg_Eng_FanOvr.Text = languageDict("FanOverrun") '"Fan Overrun"
            Lbl_Cnfg_OvrRnTmr_Fan.Text = languageDict("Timer") '"Timer"
            Lbl_Cnfg_OvrRnTmr_Fan_Unt.Text = languageDict("sec") '"sec"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - COOLANT

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - FANS "
            'SEKME BAŞLIĞI
            TbPg_EngineCnfgFan.Text = languageDict("Fans") '"Fans"

            'CANOPY FAN
            GrpBx_Cnfg_Eng_CnpyFan.Text = languageDict("CanopyFan") ' Canopy Fan"
            Lbl_Cnfg_FnTOn_Cnpy.Text = languageDict("Turn-On") '"Turn-On"
            Lbl_Cnfg_FnTOf_Cnpy.Text = languageDict("Turn-Off") '"Turn-Off"

            'AMBIENT FAN
            GrpBx_Cnfg_Eng_AmbFan.Text = languageDict("AmbientFan") '"Ambient Fan"
            Lbl_Cnfg_FnTOn_Amb.Text = languageDict("Turn-On") '"Turn-On"
            Lbl_Cnfg__FnTOf_Amb.Text = languageDict("Turn-Off") '"Turn-Off"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - FANS

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - SERVICE "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgSrvc.Text = languageDict("Service")

            'SERVICE1 TIMERS 
            GrpBx_Cnfg_Eng_Srvc1.Text = languageDict("Service1") '"Service1"
            Lbl_Cnfg_HrTSrvc1.Text = languageDict("Hoursto") '"Hoursto"
            Lbl_Cnfg_MtTSrvc1.Text = languageDict("Monthsto") '"Monthsto"
            Lbl_Cnfg_Srvc1_AlrmL.Text = languageDict("AlarmLevel") '"AlarmL"
            Lbl_Cnfg_HrTSrvc1_Unt.Text = languageDict("hour") '"hour"
            Lbl_Cnfg_MtTSrvc1_Unt.Text = languageDict("month") '"month"

            ' The three service alarm combos use the same None, ShutDown, LoadDump, Warning order
            ' as the generator unbalance combos, so each must hold four items.
            CmbBx_Cnfg_Srvc1_AlrmL.Items(0) = languageDict("None") '"None"
            CmbBx_Cnfg_Srvc1_AlrmL.Items(1) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_Srvc1_AlrmL.Items(2) = languageDict("LoadDump") '"Load Dump"
            CmbBx_Cnfg_Srvc1_AlrmL.Items(3) = languageDict("Warning") '"Warning"

            ChckBx_Cnfg_Srvc1_Rst.Text = languageDict("RstSrv1") '"Rst.Srv1"

            'SERVICE2 TIMERS 
            GrpBx_Cnfg_Eng_Srvc2.Text = languageDict("Service2") '"Service2"
            Lbl_Cnfg_HrTSrvc2.Text = languageDict("Hoursto") '"Hoursto"
            Lbl_Cnfg_MtTSrvc2.Text = languageDict("Monthsto") '"Monthtso"
            Lbl_Cnfg_Srvc2_AlrmL.Text = languageDict("AlarmLevel") '"AlarmL"
            Lbl_Cnfg_HrTSrvc2_Unt.Text = languageDict("hour") '"hour"
            Lbl_Cnfg_MtTSrvc2_Unt.Text = languageDict("month") '"month"

            CmbBx_Cnfg_Srvc2_AlrmL.Items(0) = languageDict("None") '"None"
            CmbBx_Cnfg_Srvc2_AlrmL.Items(1) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_Srvc2_AlrmL.Items(2) = languageDict("LoadDump") '"Load Dump"
            CmbBx_Cnfg_Srvc2_AlrmL.Items(3) = languageDict("Warning") '"Warning"

            ChckBx_Cnfg_Srvc2_Rst.Text = languageDict("RstSrv2") '"Rst.Srv2"

            'SERVICE3 TIMERS 
            GrpBx_Cnfg_Eng_Srvc3.Text = languageDict("Service3") '"Service3"
            Lbl_Cnfg_HrTSrvc3.Text = languageDict("Hoursto") '"Hoursto"
            Lbl_Cnfg_MtTSrvc3.Text = languageDict("Monthsto") '"Monthsto"
            Lbl_Cnfg_Srvc3_AlrmL.Text = languageDict("AlarmLevel") '"AlarmL"
            Lbl_Cnfg_HrTSrvc3_Unt.Text = languageDict("hour") '"hour")
            Lbl_Cnfg_MtTSrvc3_Unt.Text = languageDict("month") '"month")

            CmbBx_Cnfg_Srvc3_AlrmL.Items(0) = languageDict("None") '"None"
            CmbBx_Cnfg_Srvc3_AlrmL.Items(1) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_Srvc3_AlrmL.Items(2) = languageDict("LoadDump") '"Load Dump"
            CmbBx_Cnfg_Srvc3_AlrmL.Items(3) = languageDict("Warning") '"Warning"

            ChckBx_Cnfg_Srvc3_Rst.Text = languageDict("RstSrv3") '"Rst.Srv3"

            'OPTIONS
            GrpBx_Cnfg_Eng_Srv_Opt.Text = languageDict("Options") '"Options"
            ChckBx_Eng_Srv_Opt_MntDone.Text = languageDict("MaintenanceDoneWarn") '"Maint.Done Warn."

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - SERVICE

#Region " CONFIGURATION SAYFASI - 0004.ENGINE - CAN "

            'SEKME BAŞLIĞI
            TbPg_EngineCnfgCan.Text = languageDict("CAN") '"CAN"

            'J1939
            GrpBx_Cnfg_Eng_J1939.Text = languageDict("J1939") '"J1939"
            ChckBx_CanEnb_J1939.Text = languageDict("Enable") ' "Enable"
            Lbl_EngBrnd_J1939.Text = languageDict("EngineBrand") '"Engine Brand"
            Lbl_EcuTyp_J1939.Text = languageDict("ECUType") '"ECU Type"
            ChckBx_CanDisECMSpeed.Text = languageDict("DisECMSpeedCheck") '"Dis.ECM Speed Check"
            Lbl_Cnfg_SPNMask_J1939.Text = languageDict("J1939SPNMask") 'J1939 SPN Mask
            Lbl_Cnfg_FMIMask_J1939.Text = languageDict("J1939FMIMask") ' "J1939 FMI Mask")
            ChckBx_SpeedTggl_J1939.Text = languageDict("J1939SpeedToggle") '"J1939 Speed Toggle")

            'J1939SPEED
            GrpBx_Cnfg_Eng_J1939Spd.Text = languageDict("J1939") '"J1939"
            Lbl_Cnfg_SpdAdj_J1939.Text = languageDict("SpeedAdjust") '"Speed Adjust"
            Lbl_Cnfg_MsgDly_J1939.Text = languageDict("MsgDly") '"Msg.Dly(sec.)"
            Lbl_Cnfg_SpeedAbs_J1939.Text = languageDict("SpeedAbs") '"Speed Abs."

            'J1939 HIGH AIR INLET TEMPERATURE
            GrpBx_Cnfg_Eng_J1939Tmp.Text = languageDict("J1939HighAirInletTemperature") '"J1939 High Air Inlet Temperature"
            Lbl_Cnfg_HAirWrn_J1939.Text = languageDict("Warning") '"Warning"
            Lbl_Cnfg_HAirShd_J1939.Text = languageDict("ShutDown") '"Shutdown"

            Lbl_Cnfg_HAir_J1939_AlrmL.Text = languageDict("AlarmType") '"Alarm Type"
            ' Only ShutDown at 0 and LoadDump at 1. The low-coolant combo below has the same pair
            ' in the same order.
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(0) = languageDict("ShutDown") '"Shutdown"
            CmbBx_Cnfg_HAir_J1939_AlrmL.Items(1) = languageDict("LoadDump") '"Load Dump"

            'J1939 LOW COOLANT LEVEL
            GrpBx_Cnfg_Eng_J1939Cool.Text = languageDict("J1939LowCoolantLevel") '"J1939 Low Coolant Level"
            Lbl_Cnfg__LColWrn_J1939.Text = languageDict("Warning") '"Warning"
            Lbl_Cnfg__LColShd_J1939.Text = languageDict("ShutDown") '"ShutDown"

            Lbl_Cnfg_LCol_J1939_AlrmL.Text = languageDict("AlarmType") '"Alarm Type"
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(0) = languageDict("ShutDown") '"ShutDown"
            CmbBx_Cnfg_LCol_J1939_AlrmL.Items(1) = languageDict("LoadDump") '"Load Dump"

#End Region 'CONFIGURATION SAYFASI - 0004.ENGINE - CAN

#Region " CONFIGURATION - 0005.ANALOG INPUTS - SENDER01 "

            'SEKME BAŞLIĞI
            TbPg_Snd1Cnfg.Text = languageDict("Sender01") '"Sender01"

            'TYPE
            GrpBx_Typ_Snd1.Text = languageDict("Type") '"Type"
            Lbl_SndTyp_Snd1.Text = languageDict("Sender") '"Sender"
            Lbl_InpTyp_Snd1.Text = languageDict("Input") '"Input"
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph") ' Sender Graph"
            Btn_GrphEdit_Snd1.Text = languageDict("Edit") '"Edit"

            'ALARM
            GrpBx_Alrm_Snd1.Text = languageDict("Alarm") ' "Alarm"
            Lbl_AlrmTyp_Snd1.Text = languageDict("Type") '"Type"
            Lbl_AlrmHndl_Snd1.Text = languageDict("Handling") '"Handling"
            Lbl_OpnSndAlrm_Snd1.Text = languageDict("OpenSender") '"Open Sender"

            'STRING
            GrpBx_Str_Snd1.Text = languageDict("String") '"String"
            Lbl_StrName_Snd1.Text = languageDict("SenderName") '"Name"
            Lbl_StrLoAlrm_Snd1.Text = languageDict("LowAlarm") '"Low Alm."
            Lbl_StrHiAlrm_Snd1.Text = languageDict("HighAlarm") ' "High Alm."

            'ALARM WARNING LEVEL
            GrpBx_AlrmLvl_Snd1.Text = languageDict("Alarm-WarningLevel") '"AlarmWarning Level"
            ChckBx_LowAlrmEnb_Snd1.Text = languageDict("LowAlarmEnable") '"LowAlarmEnable"
            ChckBx_LowWarnEnb_Snd1.Text = languageDict("LowWarningEnable") '"Low Warning Enable"
            ChckBx_HighWarnEnb_Snd1.Text = languageDict("HighWarningEnable") ' "High Warning Enable"
            ChckBx_HighAlrmEnb_Snd1.Text = languageDict("HighAlarmEnable") '"High Alarm Enable")

#End Region 'CONFIGURATION - 0005.ANALOG INPUTS - SENDER01

#Region " CONFIGURATION - 0005.ANALOG INPUTS - SENDER02 "

            'SEKME BAŞLIĞI
            TbPg_Snd2Cnfg.Text = languageDict("Sender02") '"Sender02"

            'TYPE
            GrpBx_Typ_Snd2.Text = languageDict("Type") '"Type")
            Lbl_SndTyp_Snd2.Text = languageDict("Sender") '"Sender")
            Lbl_InpTyp_Snd2.Text = languageDict("Input") '"Input")
            Lbl_GrpEdit_Snd2.Text = languageDict("SenderGraph") ' Sender Graph"
            Btn_GrphEdit_Snd2.Text = languageDict("Edit") '"Edit")

            'ALARM
            GrpBx_Alrm_Snd2.Text = languageDict("Alarm") '"Alarm")
            Lbl_AlrmTyp_Snd2.Text = languageDict("Type") '"Type")
            Lbl_AlrmHndl_Snd2.Text = languageDict("Handling") '"Handling")
            Lbl_OpnSndAlrm_Snd2.Text = languageDict("OpenSender") '"Open Sender")

            'STRING
            GrpBx_Str_Snd2.Text = languageDict("String") '"String")
            Lbl_StrName_Snd2.Text = languageDict("SenderName") '"Name")
            Lbl_StrLoAlrm_Snd2.Text = languageDict("LowAlarm") '"Low Alm.")
            Lbl_StrHiAlrm_Snd2.Text = languageDict("HighAlarm") ' "High Alm.")

            'ALARM WARNING LEVEL
            GrpBx_AlrmLvl_Snd2.Text = languageDict("Alarm-WarningLevel") '"AlarmWarning Leve")
            ChckBx_LowAlrmEnb_Snd2.Text = languageDict("LowAlarmEnable") '"LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd2.Text = languageDict("LowWarningEnable") '"Low Warning Enable")
            ChckBx_HighWarnEnb_Snd2.Text = languageDict("HighWarningEnable") ' "High Warning Enable")
            ChckBx_HighAlrmEnb_Snd2.Text = languageDict("HighAlarmEnable") '"High Alarm Enable")

#End Region 'CONFIGURATION - 0005.ANALOG INPUTS - SENDER02

#Region " CONFIGURATION - 0005.ANALOG INPUTS - SENDER03 "

            'SEKME BAŞLIĞI
            TbPg_Snd3Cnfg.Text = languageDict("Sender03") '"Sender03"

            'TYPE
            GrpBx_Typ_Snd3.Text = languageDict("Type") '"Type")
            Lbl_SndTyp_Snd3.Text = languageDict("Sender") '"Sender")
            Lbl_InpTyp_Snd3.Text = languageDict("Input") '"Input")
            Lbl_GrpEdit_Snd3.Text = languageDict("SenderGraph") ' Sender Graph")
            Btn_GrphEdit_Snd3.Text = languageDict("Edit") '"Edit")

            'ALARM
            GrpBx_Alrm_Snd3.Text = languageDict("Alarm") '"Alarm")
            Lbl_AlrmTyp_Snd3.Text = languageDict("Type") '"Type")
            Lbl_AlrmHndl_Snd3.Text = languageDict("Handling") '"Handling")
            Lbl_OpnSndAlrm_Snd3.Text = languageDict("OpenSender") '"Open Sender")

            'STRING
            GrpBx_Str_Snd3.Text = languageDict("String") '"String")
            Lbl_StrName_Snd3.Text = languageDict("SenderName") '"Name")
            Lbl_StrLoAlrm_Snd3.Text = languageDict("LowAlarm") '"Low Alarm")
            Lbl_StrHiAlrm_Snd3.Text = languageDict("HighAlarm") '"High Alarm")

            'ALARM WARNING LEVEL
            GrpBx_AlrmLvl_Snd3.Text = languageDict("Alarm-WarningLevel") '"AlarmWarning Level")
            ChckBx_LowAlrmEnb_Snd3.Text = languageDict("LowAlarmEnable") '"LowAlarmEnable")
            ChckBx_LowWarnEnb_Snd3.Text = languageDict("LowWarningEnable") '"Low Warning Enable")
            ChckBx_HighWarnEnb_Snd3.Text = languageDict("HighWarningEnable") ' "High Warning Enable")
            ChckBx_HighAlrmEnb_Snd3.Text = languageDict("HighAlarmEnable") '"High Alarm Enable")

#End Region 'CONFIGURATION - 0005.ANALOG INPUTS - SENDER03

#Region " CONFIGURATION - 0006.DIGITAL INPUTS - STD INPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)") '"Std. Inputs(01-08)")

            ' Only the standard-input page sets a Switch column caption; the extension pages below
            ' set the other columns only.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input") '"Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction") '"Input Function")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString") '"Lcd String")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching") '"Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm") '"Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling") '"Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact") '"Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch") '"Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay") '"Input Delay")

#End Region 'CONFIGURATION - 0006.DIGITAL INPUTS - STD INPUTS

#Region " CONFIGURATION - 0006.DIGITAL INPUTS - EXT01 INPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigINExt1Cnfg.Text = languageDict("ExtensionInputs(0916)") '"Extension Inputs(09-16)"

            Lbl_DigINExt1Cnfg_Cap_No.Text = languageDict("Input") 'Input"
            Lbl_DigINExt1Cnfg_Cap_Fnc.Text = languageDict("InputFunction") 'Input Function"
            Lbl_DigINExt1Cnfg_Cap_LcdStr.Text = languageDict("LcdString") 'Lcd String"
            Lbl_DigINExt1Cnfg_Cap_Ltch.Text = languageDict("Latching") 'Latching"
            Lbl_DigINExt1Cnfg_Cap_Alrm.Text = languageDict("Alarm") 'Alarm"
            Lbl_DigINExt1Cnfg_Cap_Smpl.Text = languageDict("Sampling") 'Sampling"
            Lbl_DigINExt1Cnfg_Cap_Cntc.Text = languageDict("Contact") 'Contact"
            Lbl_DigINExt1Cnfg_Cap_IDly.Text = languageDict("InputDelay") 'Input Delay"

#End Region 'CONFIGURATION - 0006.DIGITAL INPUTS - EXT01 INPUTS

#Region " CONFIGURATION - 0006.DIGITAL INPUTS - EXT02 INPUTS "
            'SEKME BAŞLIĞI
            TbPg_DigINExt2Cnfg.Text = languageDict("ExtensionInputs(1724)") '"Extension Inputs(17-24)"

            Lbl_DigINExt2Cnfg_Cap_No.Text = languageDict("Input") 'Input"
            Lbl_DigINExt2Cnfg_Cap_Fnc.Text = languageDict("InputFunction") 'Input Function"
            Lbl_DigINExt2Cnfg_Cap_LcdStr.Text = languageDict("LcdString") 'Lcd String"
            Lbl_DigINExt2Cnfg_Cap_Ltch.Text = languageDict("Latching") 'Latching"
            Lbl_DigINExt2Cnfg_Cap_Alrm.Text = languageDict("Alarm") 'Alarm"
            Lbl_DigINExt2Cnfg_Cap_Smpl.Text = languageDict("Sampling") 'Sampling"
            Lbl_DigINExt2Cnfg_Cap_Cntc.Text = languageDict("Contact") 'Contact"
            Lbl_DigINExt2Cnfg_Cap_IDly.Text = languageDict("InputDelay") 'Input Delay"

#End Region 'CONFIGURATION - 0006.DIGITAL INPUTS - EXT02 INPUTS

#Region " CONFIGURATION - 0006.DIGITAL INPUTS - EXT03 INPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigINExt3Cnfg.Text = languageDict("ExtensionInputs(2532)") ' "Extension Inputs(25-32)"

            Lbl_DigINExt3Cnfg_Cap_No.Text = languageDict("Input") 'Input"
            Lbl_DigINExt3Cnfg_Cap_Fnc.Text = languageDict("InputFunction") 'Input Function"
            Lbl_DigINExt3Cnfg_Cap_LcdStr.Text = languageDict("LcdString") 'Lcd String"
            Lbl_DigINExt3Cnfg_Cap_Ltch.Text = languageDict("Latching") 'Latching"
            Lbl_DigINExt3Cnfg_Cap_Alrm.Text = languageDict("Alarm") 'Alarm"
            Lbl_DigINExt3Cnfg_Cap_Smpl.Text = languageDict("Sampling") 'Sampling"
            Lbl_DigINExt3Cnfg_Cap_Cntc.Text = languageDict("Contact") 'Contact"
            Lbl_DigINExt3Cnfg_Cap_IDly.Text = languageDict("InputDelay") 'Input Delay"

#End Region 'CONFIGURATION - 0006.DIGITAL INPUTS - EXT03 INPUTS

#Region " CONFIGURATION - 0006.DIGITAL INPUTS - EXT04 INPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigINExt4Cnfg.Text = languageDict("ExtensionInputs(3340)") 'Extension Inputs(33-40)"

            Lbl_DigINExt4Cnfg_Cap_No.Text = languageDict("Input") 'Input"
            Lbl_DigINExt4Cnfg_Cap_Fnc.Text = languageDict("InputFunction") 'Input Function"
            Lbl_DigINExt4Cnfg_Cap_LcdStr.Text = languageDict("LcdString") 'Lcd String"
            Lbl_DigINExt4Cnfg_Cap_Ltch.Text = languageDict("Latching") 'Latching"
            Lbl_DigINExt4Cnfg_Cap_Alrm.Text = languageDict("Alarm") 'Alarm"
            Lbl_DigINExt4Cnfg_Cap_Smpl.Text = languageDict("Sampling") 'Sampling"
            Lbl_DigINExt4Cnfg_Cap_Cntc.Text = languageDict("Contact") 'Contact"
            Lbl_DigINExt4Cnfg_Cap_IDly.Text = languageDict("InputDelay") 'Input Delay"

#End Region 'CONFIGURATION - 0006.DIGITAL INPUTS - EXT04 INPUTS

#Region " CONFIGURATION - 0007.DIGITAL OUTPUTS - STD OUTPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigOUTStdCnfg.Text = languageDict("StdOutputs(0104)")

            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output") '"Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction") '"Output Function")

#End Region 'CONFIGURATION - 0007.DIGITAL OUTPUTS - STD OUTPUTS

#Region " CONFIGURATION - 0007.DIGITAL OUTPUTS - EXT01 OUTPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigOUTExt1Cnfg.Text = languageDict("ExtensionOutputs(0520)") '"Extension Outputs(05-20)")

            ' Extension output pages carry two No and Function caption pairs each, both reading
            ' the same two entries.
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output") '"Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction") '"Output Function")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output") '"Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction") '"Output Function")

#End Region 'CONFIGURATION - 0007.DIGITAL OUTPUTS - EXT01 OUTPUTS

#Region " CONFIGURATION - 0007.DIGITAL OUTPUTS - EXT02 OUTPUTS "

            'SEKME BAŞLIĞI
            TbPg_DigOUTExt2Cnfg.Text = languageDict("ExtensionOutputs(2136)") '"Extension Outputs(21-36)")

            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output") '"Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction") '"Output Function")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output") '"Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction") '"Output Function")

#End Region 'CONFIGURATION - 0007.DIGITAL OUTPUTS - EXT02 OUTPUTS

#Region " CONFIGURATION - 0007.DIGITAL OUTPUTS - LEDS "

            'SEKME BAŞLIĞI
            TbPg_DigOUTLedCnfg.Text = languageDict("Leds(01-04)") '"Leds(01-04)")

            Lbl_DigOUTLedCnfg_Cap_No.Text = languageDict("Output") '"Output")
            Lbl_DigOUTLedCnfg_Cap_Fnc.Text = languageDict("OutputFunction") '"Output Function")

#End Region 'CONFIGURATION - 0007.DIGITAL OUTPUTS - LEDS

#Region " CONFIGURATION - 0008.COMMUNICATION - OPTIONS1 "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgOpt1.Text = languageDict("Basic") '"Basic")

            'MODBUS PORT1 SETTINGS ADDRESS
            GrpBx_Cnfg_Comm_MBAdr.Text = languageDict("Modbus") '"Modbus")
            Lbl_Cnfg_ModBusAdr.Text = languageDict("Address") '"Address")

            'WEB INTERFACE REFRESH RATE
            GrpBx_Cnfg_Comm_WebRfsh.Text = languageDict("Timer") '"Timer")
            ' Both timers show sec as their unit.
            Lbl_Cnfg_RbwRfrsh.Text = languageDict("RainbowRefreshRate") '"Rainbow Refresh Rate")
            Lbl_Cnfg_PingPeriod.Text = languageDict("PingPeriod") '"Ping Period")
            Lbl_Cnfg_RbwRfrsh_Unt.Text = languageDict("sec") '"sec")
            Lbl_Cnfg_PingPeriod_Unt.Text = languageDict("sec") '"sec")

            'MODEM SETTINGS
            GrpBx_Cnfg_Comm_Mdm.Text = languageDict("ModemGPS") '"Modem-GPS")
            Lbl_Cnfg_MdmSlct.Text = languageDict("Selection") '"Selection")
            Lbl_Cnfg_MdmBaud.Text = languageDict("BaudRate") '"Baud Rate")

            ' Six modem items, indexes 0-5. Each is one key covering a combined modem and GPS
            ' choice.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS") '"No_Modem No_GPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS") '"Int_Modem No_GPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS") '"GSM-DTKM No_GPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS") '"GSM-GNRC No_GPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232") '"No_MDM GPS on RS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232") '"Int_MDM GPS on RS232")

            'ENGINE INFORMATIONS
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine") '"Engine")
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber") '"SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId") '"Site ID")
            Label230.Text = languageDict("Latitude") '"Latitude")
            Label231.Text = languageDict("Longitude") '"Longitude")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - OPTIONS1

#Region " CONFIGURATION - 0008.COMMUNICATION - OPTIONS2 "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings") '"IP Settings")

            'RAINBOW IP SETTINGS SERVER ADDRESS1-2 PORT
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer") '"Rainbow Server")
            ' Address#1 and Address#2 are keys separate from Address1 to Address3 on the Email
            ' tab.
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1") '"Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2") '"Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port") '"Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port") '"Port")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - OPTIONS2

#Region " CONFIGURATION - 0008.COMMUNICATION - EMAIL "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgEmail.Text = languageDict("Email") '"Email")

            'SMTP PORT SERVER ACCOUNTPASSWORD
            GrpBx_Cnfg_Comm_Smtp.Text = languageDict("Smtp") '"Smtp")
            Lbl_Cnfg_EMailPort.Text = languageDict("Port") '"Port")
            Lbl_Cnfg_EMailServer.Text = languageDict("MailServerName") '"Mail Server Name")
            Lbl_Cnfg_EMailAccnt.Text = languageDict("MailAccountName") '"Mail Account Name")
            Lbl_Cnfg_EMailPswrd.Text = languageDict("MailAccountPassword") '"Mail Account Password")

            'EMAIL SETTINGS ADDRESS1-2-3 - NABIZ - IPDEGISTIRME
            GrpBx_Cnfg_Comm_EMail.Text = languageDict("Email") '"Email")
            ' Each email trigger has its own key. The matching SMS options on the GSM tab read
            ' separate keys.
            ChckBx_Cnfg_EMailOnIPChng.Text = languageDict("EmailOnIPChange") '"Email On IP Change")
            ChckBx_Cnfg_EMailOnMainsChange.Text = languageDict("EmailOnMainsChange") '"Email On Mains Change")
            ChckBx_Cnfg_EMailOnEngineRunStop.Text = languageDict("EmailOnEngineRun/Stop") '"Email On Engine Run/Stop")
            Lbl_Cnfg_EMailAdrs1.Text = languageDict("Address1") '"Address1")
            Lbl_Cnfg_EMailAdrs2.Text = languageDict("Address2") '"Address2")
            Lbl_Cnfg_EMailAdrs3.Text = languageDict("Address3") '"Address3")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - EMAIL

#Region " CONFIGURATION - 0008.COMMUNICATION - DNS "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgDns.Text = languageDict("DNS") '"DNS")

            'DYNAMIC DNS SETTING
            GrpBx_Cnfg_Comm_DNS.Text = languageDict("DynamicDNS") '"DynamicDNS")
            Lbl_Cnfg_DnsDmnNm.Text = languageDict("DomainName") '"Domain Name")
            Lbl_Cnfg_DnsIpCnfrm.Text = languageDict("IPConfirm.Addr.") '"IP Confirm.Addr.")
            Lbl_Cnfg_DnsMmbrs.Text = languageDict("MembershipAddr.") '"Membership Addr.")
            Lbl_Cnfg_PingAddr.Text = languageDict("PingAddress") '"Ping Address")
            Lblx_Cnfg_DnsUsrNm.Text = languageDict("UserName") '"User Name")
            Lblx_Cnfg_DnsUsrPsw.Text = languageDict("UserPassword") '"User Password")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - DNS

#Region " CONFIGURATION - 0008.COMMUNICATION - GSM "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgGsm.Text = languageDict("GSM") '"GSM")

            'ENABLE
            GrpBx_Cnfg_Comm_Misc.Text = languageDict("Enable") '"Enable")
            ChckBx_Cnfg_GprsEnb.Text = languageDict("GPRSConnectionEnable") '"GPRSConnectionEnable")
            ChckBx_Cnfg_SmsEnb.Text = languageDict("SMSEnable") '"SMS Enable")
            ChckBx_Cnfg_SmsOnMnChng.Text = languageDict("SMSonMainsChange") '"SMSonMainsChange")
            ChckBx_Cnfg_GprsGtWyEnb.Text = languageDict("GPRStoRS485GatewayEnable") '"GPRStoRS485GatewayEnable"
            ChckBx_Cnfg_SmsCommandsEnb.Text = languageDict("SMSCommandsEnable") '"SMS Commands Enable"
            ChckBx_Cnfg_SmsOnIPChng.Text = languageDict("SMSonIPChange") '"SMSonIPChange"
            ChckBx_Cnfg_SmsOnEngineRunStop.Text = languageDict("SMSonEngineRun/Stop") '"SMSonEngineRun/Stop"
            ChckBx_Cnfg_GSMLocActive.Text = languageDict("GSMLocationActive") '"GSMLocationActive"

            'GSM MISCELLANEOUS
            GrpBx_Cnfg_Comm_MiscGsm.Text = languageDict("Miscellaneous") '"Miscellaneous"
            ' Both GSM fields read single keys with no unit or colon appended.
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo") '"GSMSimCardPinNo"
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo") '"ServiceCenterNo"

            'APN SETTING
            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN") '"APN"
            Lbl_Cnfg_ApnNm.Text = languageDict("Name") '"Name"
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName") '"User Name"
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword") '"User Password"

            'SMS PHONE NUMBERS
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber") '"SMS Phone Number")
            ' No#1 to No#4 are four separate entries, one per phone-number label.
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1") '"No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2") '"No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3") '"No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4") '"No#4")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - GSM

#Region " CONFIGURATION - 0008.COMMUNICATION - RS485-RS232 "

            'SEKME BAŞLIĞI
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232") '"RS485-RS232")

            'RS-485
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485") '"RS-485")
            ' The group above reads RS485 without a hyphen, while these two labels read keys that
            ' keep it: RS-485Enable and RS-485BaudRate.
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable") '"RS-485 Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate") '"RS-485 Baud Rate")
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive") '"Modbus Master Active")

#End Region 'CONFIGURATION - 0008.COMMUNICATION - RS485-RS232

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D501/ChangeComponentLanguage()" & Environment.NewLine & ex.ToString, _
                                            MBVariable.MsgBxPrgTitleStr, _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            End If

        End Try

    End Sub

#End Region 'DİL DEĞİŞTİRME PROSEDÜRLERİ

End Class
End Namespace
