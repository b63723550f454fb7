' Relabels the main form's visible text in the language currently held in languageDict, a
' string-keyed lookup that the form owns and that this code only reads. One method walks the
' controls in a fixed sequence: the file buttons and menu items first, then the two navigation
' trees, then each monitoring page and each configuration page. For each control it writes a
' looked-up string into Text, HeaderText, a chart title or a combo box item. Many controls are
' reached by position (tree node index, grid column index, chart title index, combo item index),
' so the designer layout must already hold at least as many nodes, columns and items as are
' addressed. The method should therefore run after the form's controls exist and after
' languageDict holds the chosen language. Calling it again with a different dictionary overwrites
' the same properties.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from languageDict and all output is
    ''' property writes on controls, so two calls with the same dictionary leave the form exactly as
    ''' one call does. The Stop label's upper-casing gives the same result when applied twice.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        ' One Try covers every assignment. The first lookup or index that throws ends the
        ' relabelling at that step. Everything above it already shows the new language, everything
        ' below keeps its earlier text, and the Catch shows the exception in a message box.
        ' Statement order therefore decides what gets translated when one step fails: a
        ' failing line placed near the top blocks everything after it.
        Try
            ' SLM_Confg
            Btn_RdFrmDev.Text = languageDict("ReadFromDevice")
            ' Keys and control names do not line up here: the button named for writing to the
            ' device uses the key "SaveToDevice", and the file-read button uses "LoadFromFile". A
            ' translation file must carry these exact keys, not ones built from the control names.
            ' No fallback to the existing caption is attempted.
            Btn_RdFrmFile.Text = languageDict("LoadFromFile")
            Btn_WrToDev.Text = languageDict("SaveToDevice")
            Btn_WrToFile.Text = languageDict("WriteToFile")

            ' MenuStrip
            FileToolStripMenuItem.Text = languageDict("File")
            ' Setting Text replaces the whole caption. Any mnemonic ampersand in the designer text
            ' is lost unless the dictionary entry itself contains one, so access keys for these
            ' menu items depend entirely on the translation file.
            ExitToolStripMenuItem.Text = languageDict("Exit")
            ToolsToolStripMenuItem.Text = languageDict("Tools")

            ' The Tools sub-items are set through their own fields, so the drop-down does not need
            ' to have been opened or shown for their captions to change.
            PaswordProtectionTlStrpMnItm.Text = languageDict("PasswordProtection")
            EnableTlStrpMnItm.Text = languageDict("Enable")
            DisableTlStrpMnItm.Text = languageDict("Disable")
            BtMdTlStrpMnItm.Text = languageDict("BootMode")
            ' The logo upload item and the language upload item below use keys "UploadLogo" and
            ' "UploadLang". Each caption comes from one dictionary entry with nothing appended.
            UploadLogoToolStripMenuItem.Text = languageDict("UploadLogo")

            ' The menu item that leads to language selection is relabelled like any other, so its
            ' caption changes with every switch and has no fixed English form once a language is
            ' applied.
            LanguageToolStripMenuItem.Text = languageDict("Language")

            HelpToolStripMenuItem.Text = languageDict("Help")
            AboutToolStripMenuItem.Text = languageDict("About")

            ' The upload-language item is assigned after the Help group. That position in this
            ' list reflects no menu layout; it only decides where it falls in the sequence of
            ' assignments.
            UploadLanguageToolStripMenuItem.Text = languageDict("UploadLang")

            ' Scada
            TbPg_ScadaMain.Text = languageDict("Scada")

            ' Config
            TbPg_ConfigMain.Text = languageDict("Configuration")

            ' Scada
            ' TrVw_MainScd
            TrVw_MainScd.Nodes(0).Text = languageDict("General")
            ' The monitoring tree is addressed by top-level position, indexes 0 to 12, thirteen
            ' roots in all, and the key list mirrors that order. Inserting or moving a root in the
            ' designer shifts every later caption onto the wrong node. A tree with fewer than
            ' thirteen roots makes the first missing index raise an ArgumentOutOfRangeException
            ' from the node collection.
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
            ' UserOutputs at index 12 is the last monitoring root addressed. A root added after it
            ' keeps its designer text, because nothing here reaches index 13 or beyond.
            TrVw_MainScd.Nodes(12).Text = languageDict("UserOutputs")

            ' Configuration
            ' TrVw_MainConfig
            TrVw_MainConfig.Nodes(0).Text = languageDict("Module")
            ' The configuration tree is set two levels deep: Nodes(i) is a top-level group and
            ' Nodes(i).Nodes(k) is its k-th child. Each parent's caption is written just before
            ' its children. If, say, Module had only eight children, index 8 would throw after the
            ' Module root and its first eight children were already relabelled.
            TrVw_MainConfig.Nodes(0).Nodes(0).Text = languageDict("Functionality")
            TrVw_MainConfig.Nodes(0).Nodes(1).Text = languageDict("Screen")
            ' The same key labels nodes under several parents: "Options" serves here under Module
            ' and again under Generator and Engine. One dictionary entry changes all of them at
            ' once, and they cannot be given different wording.
            TrVw_MainConfig.Nodes(0).Nodes(2).Text = languageDict("Options")
            TrVw_MainConfig.Nodes(0).Nodes(3).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(0).Nodes(4).Text = languageDict("Exercise")
            TrVw_MainConfig.Nodes(0).Nodes(5).Text = languageDict("Scheduler")
            TrVw_MainConfig.Nodes(0).Nodes(6).Text = languageDict("RemoteBattery")
            TrVw_MainConfig.Nodes(0).Nodes(7).Text = languageDict("Time")
            ' Module has nine children, indexes 0 to 8, ending with data logging. Generator
            ' follows with ten children, indexes 0 to 9.
            TrVw_MainConfig.Nodes(0).Nodes(8).Text = languageDict("DataLogging")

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

            ' Mains has five children, indexes 0 to 4. The "Mains" key also labels monitoring root
            ' 1, the summary group label and the mains tab page below, so one entry sets all four
            ' captions.
            TrVw_MainConfig.Nodes(2).Text = languageDict("Mains")
            TrVw_MainConfig.Nodes(2).Nodes(0).Text = languageDict("Topology")
            TrVw_MainConfig.Nodes(2).Nodes(1).Text = languageDict("Timers")
            TrVw_MainConfig.Nodes(2).Nodes(2).Text = languageDict("Voltage")
            TrVw_MainConfig.Nodes(2).Nodes(3).Text = languageDict("Frequency")
            TrVw_MainConfig.Nodes(2).Nodes(4).Text = languageDict("ContactorBlock")

            ' Engine has twelve children, indexes 0 to 11, the largest child set in this tree.
            ' "Timers" and "Options" reappear here as keys already used under Module and
            ' Generator.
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

            TrVw_MainConfig.Nodes(4).Text = languageDict("AnalogInputs")
            ' Analog inputs has four children keyed "Sender01" to "Sender04". "Sender01" is used
            ' again later for the first sender's configuration tab page.
            TrVw_MainConfig.Nodes(4).Nodes(0).Text = languageDict("Sender01")
            TrVw_MainConfig.Nodes(4).Nodes(1).Text = languageDict("Sender02")
            TrVw_MainConfig.Nodes(4).Nodes(2).Text = languageDict("Sender03")
            TrVw_MainConfig.Nodes(4).Nodes(3).Text = languageDict("Sender04")

            TrVw_MainConfig.Nodes(5).Text = languageDict("DigitalInputs")
            ' Digital inputs has five children. These keys contain parentheses and digits exactly
            ' as written here, so the dictionary must spell each key character for character the
            ' same, including the separators between the numbers.
            TrVw_MainConfig.Nodes(5).Nodes(0).Text = languageDict("StandartInputs(01-08)")
            TrVw_MainConfig.Nodes(5).Nodes(1).Text = languageDict("ExtensionInputs(0916)")
            TrVw_MainConfig.Nodes(5).Nodes(2).Text = languageDict("ExtensionInputs(1724)")
            TrVw_MainConfig.Nodes(5).Nodes(3).Text = languageDict("ExtensionInputs(2532)")
            TrVw_MainConfig.Nodes(5).Nodes(4).Text = languageDict("ExtensionInputs(3340)")

            TrVw_MainConfig.Nodes(6).Text = languageDict("DigitalOutputs")
            ' Digital outputs has four children, the last one for the LEDs. The same key strings
            ' are reused further down by the output tab pages where they match character for
            ' character.
            TrVw_MainConfig.Nodes(6).Nodes(0).Text = languageDict("StandartOutputs(0106)")
            TrVw_MainConfig.Nodes(6).Nodes(1).Text = languageDict("ExtensionOutputs(09-24)")
            TrVw_MainConfig.Nodes(6).Nodes(2).Text = languageDict("ExtensionOutputs(25-40)")
            TrVw_MainConfig.Nodes(6).Nodes(3).Text = languageDict("Leds(01-04)")

            TrVw_MainConfig.Nodes(7).Text = languageDict("Communication")
            ' Communication has seven children, indexes 0 to 6. Their keys are reused for the
            ' communication tab pages near the end of the method, so each tree node and its page
            ' show the same word.
            TrVw_MainConfig.Nodes(7).Nodes(0).Text = languageDict("Basic")
            TrVw_MainConfig.Nodes(7).Nodes(1).Text = languageDict("IPSettings")
            TrVw_MainConfig.Nodes(7).Nodes(2).Text = languageDict("Email")
            TrVw_MainConfig.Nodes(7).Nodes(3).Text = languageDict("DNS")
            TrVw_MainConfig.Nodes(7).Nodes(4).Text = languageDict("GSM")
            TrVw_MainConfig.Nodes(7).Nodes(5).Text = languageDict("Ethernet")
            TrVw_MainConfig.Nodes(7).Nodes(6).Text = languageDict("RS485RS232")

            TrVw_MainConfig.Nodes(8).Text = languageDict("Synchronization")
            ' Synchronization has a single child. That makes nine top-level configuration groups,
            ' indexes 0 to 8; a tenth root would keep its designer text.
            TrVw_MainConfig.Nodes(8).Nodes(0).Text = languageDict("NoBrakeTransfer")

            ' *********************** D500_MAINSCREEN_GENERAL **********
            TbPg_General.Text = languageDict("General")
            ' Controls related with switches 
            Lbl_PnlBtn_Run.Text = languageDict("Run_Big")
            Lbl_PnlBtn_Stop.Text = languageDict("Stop").ToUpperInvariant()
            ' *********************** D500_MAINSCREEN_GENERAL **********

            ' *********************** D500_MAINSCREEN_SUMMARY **********
            ' Controls related with Mains Group
            Lbl_Gnrl_Mains.Text = languageDict("Mains")
            ' Each summary label is the translated name followed by a colon that is appended here
            ' and not stored in the dictionary. For an entry "VL1-N" the label reads "VL1-N:". A
            ' language that wants a space before the colon, or another separator, cannot get it
            ' through the dictionary alone.
            Lbl_GnrlOut_Nm_V_L1N.Text = languageDict("VL1-N") + ":"
            Lbl_GnrlOut_Nm_V_L2N.Text = languageDict("VL2-N") + ":"
            Lbl_GnrlOut_Nm_V_L3N.Text = languageDict("VL3-N") + ":"
            Lbl_GnrlOut_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"
            Lbl_GnrlOut_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"
            Lbl_GnrlOut_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"
            ' Controls related with Gen Group
            Lbl_Gnrl_Gens.Text = languageDict("Genset")
            ' The genset block reuses the six voltage keys of the mains block above, so matching
            ' phases show identical captions in both groups. Changing one entry changes both.
            Lbl_GnrlInp_Nm_V_L1N.Text = languageDict("VL1-N") + ":"
            Lbl_GnrlInp_Nm_V_L2N.Text = languageDict("VL2-N") + ":"
            Lbl_GnrlInp_Nm_V_L3N.Text = languageDict("VL3-N") + ":"
            Lbl_GnrlInp_Nm_V_L1L2.Text = languageDict("VL1-L2") + ":"
            Lbl_GnrlInp_Nm_V_L2L3.Text = languageDict("VL2-L3") + ":"
            Lbl_GnrlInp_Nm_V_L3L1.Text = languageDict("VL3-L1") + ":"
            ' Current and power total labels follow the same name-plus-colon pattern. Their keys
            ' ("IL1-N", "PTot", "QTot", "STot", "PFTot") are short symbols, so a translation may
            ' keep them unchanged.
            Lbl_GnrlInp_Nm_A_L1.Text = languageDict("IL1-N") + ":"
            Lbl_GnrlInp_Nm_A_L2.Text = languageDict("IL2-N") + ":"
            Lbl_GnrlInp_Nm_A_L3.Text = languageDict("IL3-N") + ":"
            Lbl_GnrlInp_Nm_kW_Tot.Text = languageDict("PTot") + ":"
            Lbl_GnrlInp_Nm_kVar_Tot.Text = languageDict("QTot") + ":"
            Lbl_GnrlInp_Nm_kVA_Tot.Text = languageDict("STot") + ":"
            Lbl_GnrlInp_Nm_Pf_Tot.Text = languageDict("PFTot") + ":"
            ' Controls related with Alarms Group
            Lbl_Gnrl_Alrms.Text = languageDict("Alarms")
            ' *********************** D500_MAINSCREEN_SUMMARY **********

            ' *********************** D500_MAINSCREEN_MAINS **********
            TbPg_MainsScd.Text = languageDict("Mains")
            ' The mains page caption labels for the voltage, current, frequency and power groups
            ' are set from descriptive keys. Their numeric value labels are not touched by this
            ' method.
            Lbl_Mains_Cap_PhtN.Text = languageDict("PhaseToNeutralVoltages")
            Lbl_Mains_Cap_PhtPh.Text = languageDict("PhaseToPhaseVoltages")
            Lbl_Mains_Cap_Cur.Text = languageDict("Currents")
            Lbl_Mains_Cap_FrqNCur.Text = languageDict("Frequency/NeutralCurrent")
            Lbl_Mains_Nm_Hz_NA.Text = languageDict("Frequency")
            Lbl_Mains_Nm_A_NCur.Text = languageDict("NeutralCurr.")
            Lbl_Mains_Cap_P.Text = languageDict("ActivePower(P)")
            ' The key "Total" is written to four labels on this page and four on the generator
            ' page. One dictionary entry therefore sets all eight, and the pages cannot word it
            ' differently.
            Lbl_Mains_Nm_kW_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Q.Text = languageDict("ReactivePower(Q)")
            Lbl_Mains_Nm_kVAr_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_S.Text = languageDict("ApparentPower(S)")
            Lbl_Mains_Nm_kVA_Tot.Text = languageDict("Total")
            Lbl_Mains_Cap_Pf.Text = languageDict("PowerFactor")
            Lbl_Mains_Nm_Pf_Tot.Text = languageDict("Total")
            ' *********************** D500_MAINSCREEN_MAINS ***********

            ' *********************** D500_MAINSCREEN_GENS ************
            TbPg_GenScd.Text = languageDict("Generators")
            ' The generator page mirrors the mains page key for key, with only the control prefix
            ' changed. A new caption added to one page needs a matching line here for the other if
            ' both are to stay alike.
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
            ' *********************** D500_MAINSCREEN_GEN ************

            ' *********************** D500_MAINSCREEN_DIGITAL INPUTS ************
            TbPg_DigINScd.Text = languageDict("DigitalInputs")
            ' The inner tab page and its three column headings are reached only by generic
            ' designer names such as TabPage1 and Label81. Which caption lands on which control
            ' depends on these names staying bound to the same controls.
            TabPage1.Text = languageDict("StandartInputs(01-08)")
            Label81.Text = languageDict("InputNumber")
            Label80.Text = languageDict("FunctionName")
            Label79.Text = languageDict("State")
            ' Input function labels 1 to 5 all receive the same generic "DigitalInput" caption,
            ' whatever they showed before the call.
            Lbl_Input_fnc_1.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_2.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_3.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_4.Text = languageDict("DigitalInput")
            Lbl_Input_fnc_5.Text = languageDict("DigitalInput")
            ' *********************** D500_MAINSCREEN_DIGITAL INPUTS ************

            ' *********************** D500_MAINSCREEN_DIGITAL OUTPUTS ************
            TbPg_DigOUTScd.Text = languageDict("DigitalOutputs")
            ' The outputs page holds three inner tab pages, each with three heading labels and a
            ' run of function labels. The first page covers function labels 1 to 8, all set to the
            ' generic "DigitalOutput" caption.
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
            ' The second inner page takes function labels 9 to 24. Its heading labels use the same
            ' three keys as the first page, under different designer names.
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
            ' The third inner page takes function labels from 25; the last one addressed is 34.
            ' Any further function label on that page is not touched by this method.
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
            ' *********************** D500_MAINSCREEN_DIGITAL OUTPUTS ************

            ' *********************** D500_MAINSCREEN_HARMONIC ************
            TbPg_HarmScd.Text = languageDict("Harmonics")
            ' The harmonics page has two labels and two charts. Caption order among them does not
            ' matter, since each is reached by name.
            Lbl_Harm_Cap_Chn.Text = languageDict("Channel")
            Lbl_ScdHarmChnSlct.Text = languageDict("HarmonicChannelSelection")
            ' Each chart is reached through Titles(0) and ChartAreas(0), so each chart must
            ' already hold at least one title and one chart area, or the index throws. Only the X
            ' axis titles are set; Y axis titles keep whatever text they had before.
            THDChart.Titles(0).Text = languageDict("HarmonicChannel")
            THDChart.ChartAreas(0).AxisX.Title = languageDict("HarmonicDistortion")
            ScopeChart.Titles(0).Text = languageDict("ScopeMeter")
            ' The scope chart's X axis title comes from the key "millisecond", so the unit word on
            ' that axis is whatever that entry holds.
            ScopeChart.ChartAreas(0).AxisX.Title = languageDict("millisecond")
            ' *********************** D500_MAINSCREEN_HARMONIC ************

            ' *********************** D500_MAINSCREEN_ALARM ************
            TbPg_AlarmScd.Text = languageDict("Alarms")
            ' Alarm page captions for the shutdown and warning groups reuse the keys "ShutDown"
            ' and "Warning", which also label the event log check boxes further down.
            Lbl_Alarm_Cap_ShtDwn.Text = languageDict("ShutDown")
            Lbl_Alarm_Cap_Wrn.Text = languageDict("Warning")
            ' *********************** D500_MAINSCREEN_ALARM ************

            ' *********************** D500_MAINSCREEN_COUNTER ************
            TbPg_CntrsScd.Text = languageDict("Counters")
            ' The counters page has four column captions, then the row names for engine hours and
            ' the three mains energy totals. "Counters" labels both the column and the page, so
            ' one entry sets both.
            Lbl_Cntrs_Cap_No.Text = languageDict("No")
            Lbl_Cntrs_Cap_Cnt.Text = languageDict("Counters")
            Lbl_Cntrs_Cap_Val.Text = languageDict("Value")
            Lbl_Cntrs_Cap_Rst.Text = languageDict("Reset")
            Lbl_Cntrs_EngRunHr_Str.Text = languageDict("EngineRunHours")
            Lbl_Cntrs_MainsTotalKWh_str.Text = languageDict("MainsTotalKWh")
            Lbl_Cntrs_MainsTotalKVArh_Ind_Str.Text = languageDict("MainsTotalKVArh(Ind)")
            Lbl_Cntrs_MainsTotalKVArh_Cap_Str.Text = languageDict("MainsTotalKVArh(Cap)")
            ' The button that resets all counters uses the key "AllCountersReset". Only its
            ' caption changes; its handler is untouched.
            Btn_Rst_AllCntrs.Text = languageDict("AllCountersReset")
            ' *********************** D500_MAINSCREEN_COUNTER ************

            ' *********************** D500_MAINSCREEN_EVENTLOG ************
            TbPg_EvntLogScd.Text = languageDict("EventLog")
            ' The event log buttons reuse "ReadFromDevice" and "WriteToFile", the same keys as the
            ' file buttons at the top. One entry drives both pairs.
            Btn_Scd_Evnt_Read.Text = languageDict("ReadFromDevice")
            Btn_Scd_Evnt_Write.Text = languageDict("WriteToFile")
            ' Headers are set by column index 0 to 11, the 12 columns the list holds, in
            ' this order. Reordering columns in the designer swaps header texts without any error.
            ' Only HeaderText changes; row data is not touched.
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
            ' Header keys here contain dots and a hyphen ("Date-Time", "GensetTot.Pf"), and these
            ' must appear in the dictionary exactly so.
            DtGrdVw_Event.Columns(11).HeaderText = languageDict("GensetTot.Pf")
            ' *********************** D500_MAINSCREEN_EVENTLOG ************

            ' *********************** D500_MAINSCREEN_USERPAGE ************
            TbPg_UsrPgOutputs.Text = languageDict("UserOutputs")
            ' On the user outputs page, two column headings are reached by generic designer names,
            ' followed by sixteen row labels and sixteen buttons.
            Label76.Text = languageDict("OutputName")
            Label77.Text = languageDict("Control")
            ' The row number is appended after a space outside the dictionary. For entry
            ' "UserOutputs" and row 16 the label reads "UserOutputs 16". A language cannot move
            ' the number before the word or drop the space.
            lbl_UserOutputs_1.Text = languageDict("UserOutputs") & " " & "1"
            lbl_UserOutputs_2.Text = languageDict("UserOutputs") & " " & "2"
            lbl_UserOutputs_3.Text = languageDict("UserOutputs") & " " & "3"
            lbl_UserOutputs_4.Text = languageDict("UserOutputs") & " " & "4"
            lbl_UserOutputs_5.Text = languageDict("UserOutputs") & " " & "5"
            lbl_UserOutputs_6.Text = languageDict("UserOutputs") & " " & "6"
            lbl_UserOutputs_7.Text = languageDict("UserOutputs") & " " & "7"
            lbl_UserOutputs_8.Text = languageDict("UserOutputs") & " " & "8"
            lbl_UserOutputs_9.Text = languageDict("UserOutputs") & " " & "9"
            lbl_UserOutputs_10.Text = languageDict("UserOutputs") & " " & "10"
            lbl_UserOutputs_11.Text = languageDict("UserOutputs") & " " & "11"
            lbl_UserOutputs_12.Text = languageDict("UserOutputs") & " " & "12"
            lbl_UserOutputs_13.Text = languageDict("UserOutputs") & " " & "13"
            lbl_UserOutputs_14.Text = languageDict("UserOutputs") & " " & "14"
            lbl_UserOutputs_15.Text = languageDict("UserOutputs") & " " & "15"
            lbl_UserOutputs_16.Text = languageDict("UserOutputs") & " " & "16"
            ' All sixteen control buttons share the key "ON/OFF", so they show one identical
            ' caption. This changes only their Text, not their state.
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

            ' *********************** D500_MAINSCREEN_USERPAGE ************

            ' *********************** D500_CONFIG_DEVICEMODULE_SCREEN ************
            TbPg_DevCnfgScr.Text = languageDict("Screen")
            ' The screen tab page and its first group box both take the key "Screen", as does the
            ' second group box below. One entry labels all three.
            GrpBx_Cnfg_Mdl_Scrn1.Text = languageDict("Screen")
            Lbl_Cnfg_LcdCntrst.Text = languageDict("LCDContrast")
            Lbl_Cnfg_BckLghOffTmr.Text = languageDict("BacklightOffTimer")

            GrpBx_Cnfg_Mdl_Scrn2.Text = languageDict("Screen")
            Lbl_Cnfg_GDefDsply.Text = languageDict("GensetDefaultDisplay")
            Lbl_Cnfg_Lng.Text = languageDict("Language")

            ' Combo items are replaced by position. Item 0 of this list is left as it is, and
            ' indexes 1 to 4 are relabelled, so the list must already hold at least five items.
            ' Because meaning stays tied to the index, code that reads the selected index is
            ' unaffected, while anything comparing item text sees the translated words.
            CmbBx_Cnfg_GDefDsply.Items(1) = languageDict("Amps-Hz")
            CmbBx_Cnfg_GDefDsply.Items(2) = languageDict("kW-Pf")
            CmbBx_Cnfg_GDefDsply.Items(3) = languageDict("kVA-kVAr")
            CmbBx_Cnfg_GDefDsply.Items(4) = languageDict("Average")
            ' The language list's two items are themselves translated, so both language choices
            ' are named in the currently loaded language.
            CmbBx_Cnfg_Lng.Items(0) = languageDict("English")
            CmbBx_Cnfg_Lng.Items(1) = languageDict("Local")

            ' The real-time clock group box and its coefficient label take plain word keys.
            ' Nothing numeric on this page is altered.
            GrpBx_Cnfg_Mdl_RtcAdj.Text = languageDict("RTCClockAdjust")
            Lbl_Cnfg_RtcCoef.Text = languageDict("Coefficient")
            ' *********************** D500_CONFIG_DEVICEMODULE_SCREEN ************

            ' *********************** D500_CONFIG_DEVICEMODULE_OPTIONS ************
            TbPg_DevCnfgOpt.Text = languageDict("Options")
            ' The miscellaneous check boxes take descriptive keys. Setting Text does not change
            ' their Checked state, so a language switch leaves the configured options as they
            ' were.
            GrpBx_Cnfg_Mdl_Misc.Text = languageDict("Miscellaneous")
            ChckBx_Cnfg_WrnBfrStrt.Text = languageDict("WarningBeforeStart")
            ChckBx_Cnfg_DlydSimMain.Text = languageDict("DelayedSimulateMains")
            ChckBx_Cnfg_LtchAllWrn.Text = languageDict("LatchAllWarnings")
            ChckBx_Cnfg_OilPrsSwPr.Text = languageDict("OilPressureSwitchPriority")
            ChckBx_Cnfg_CheckUnitNotTested.Text = languageDict("EnableUnitNotTestedWrn.")
            ChckBx_Cnfg_OpenWithLastMode.Text = languageDict("OpenWithLastMode")
            ChckBx_Cnfg_CheckAutoNotReady.Text = languageDict("EnableAutoNotReadyWrn.")
            ChckBx_Cnfg_DisStopLoadDump.Text = languageDict("DisStopOnLdd")
            ' The event log group and its four check boxes use keys shared with other pages
            ' ("ShutDown", "Warning"). The secondary volt-frequency box follows it in the list.
            GrpBx_Cnfg_Mdl_EvntLog.Text = languageDict("EventLogsEnable")
            ChckBx_Cnfg_EvntPgmEnt.Text = languageDict("PGMEntrance")
            ChckBx_Cnfg_EvntPrdc.Text = languageDict("Periodic")
            ChckBx_Cnfg_EvntShtDwn.Text = languageDict("ShutDown")
            ChckBx_Cnfg_EvntWrn.Text = languageDict("Warning")
            ChckBx_Cnfg_ScndUnt.Text = languageDict("SecondaryVolt-Freq")
            ' *********************** D500_CONFIG_DEVICEMODULE_OPTIONS ************

            ' *********************** D500_CONFIG_DEVICEMODULE_TIMERS ************
            TbPg_DevCnfgTmr.Text = languageDict("Timers")
            ' Timer captions and their unit labels are set separately: each value has a label for
            ' its name and a second label keyed "sec" or "min". Units can therefore be translated
            ' without touching the names.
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

            ' The group box for dual operation is the last caption on the timers page.
            GrpBx_Cnfg_Module_Tmrs_Dual.Text = languageDict("Dual")
            ' *********************** D500_CONFIG_DEVICEMODULE_TIMERS ************

            ' *********************** D500_CONFIG_DEVICEMODULE_EXERCISE ************
            TbPg_DevCnfgExc.Text = languageDict("Exercise")
            ' The exercise page sets its captions first, then its combo boxes. Every combo is
            ' written by item index, so each list must already contain the items addressed.
            GrpBx_Cnfg_Mdl_Exrc.Text = languageDict("Settings")
            ChckBx_Cnfg_MdExrEnb.Text = languageDict("Enabled")
            Lbl_Cnfg_MdExrPrd.Text = languageDict("Period")
            Lbl_Cnfg_MdExrWk.Text = languageDict("Week")
            Lbl_Cnfg_MdExrDay.Text = languageDict("Day")
            Lbl_Cnfg_ExrStrTm.Text = languageDict("StartTime")
            Lbl_Cnfg_ExrDrtTm.Text = languageDict("Duration")
            ' The period list holds Weekly at index 0 and Monthly at index 1, so a stored
            ' selection index keeps the same meaning in any language.
            CmbBx_Cnfg_MdExrPrd.Items(0) = languageDict("Weekly")
            CmbBx_Cnfg_MdExrPrd.Items(1) = languageDict("Monthly")
            ' The seven week lists are written with the same four keys in the same order, "1.Week"
            ' at index 0 to "4.Week" at index 3. Each list must already hold four items.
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
            ' In all seven day lists Monday sits at index 0 and Sunday at 6. Once a list is
            ' translated, the position identifies the day and the text does not.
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
            CmbBx_Cnfg_MdExrDay7.Items(0) = languageDict("Monday")
            CmbBx_Cnfg_MdExrDay7.Items(1) = languageDict("Tuesday")
            CmbBx_Cnfg_MdExrDay7.Items(2) = languageDict("Wednesday")
            CmbBx_Cnfg_MdExrDay7.Items(3) = languageDict("Thursday")
            CmbBx_Cnfg_MdExrDay7.Items(4) = languageDict("Friday")
            CmbBx_Cnfg_MdExrDay7.Items(5) = languageDict("Saturday")
            CmbBx_Cnfg_MdExrDay7.Items(6) = languageDict("Sunday")
            ' *********************** D500_CONFIG_DEVICEMODULE_EXERCISE ************

            ' *********************** D500_CONFIG_DEVICEMODULE_TIME ************
            TbPg_DevCnfgTime.Text = languageDict("Time")
            ' On the time page, the two radio buttons choose between the PC time and a user time.
            ' Their captions change, but their Checked state is not touched.
            GrpBx_Cnfg_Mdl_TimeAdj.Text = languageDict("DeviceTimeAdjust")
            RdBtn_Cnfg_MdPcTm.Text = languageDict("PCTime")
            RdBtn_Cnfg_MdUsrTm.Text = languageDict("UserTime")
            Btn_Cnfg_Mdl_TimeAdj.Text = languageDict("Set")
            ' The group caption is built from two entries joined by a space. For entries "Local"
            ' and "Time" it reads "Local Time". The word order is fixed here, so a language that
            ' puts them the other way round cannot express that through the dictionary.
            GrpBx_Cnfg_Mdl_LclTmZn.Text = languageDict("Local") + " " + languageDict("Time")
            Lbl_Cnfg_Tm_LclTmZn.Text = languageDict("LocalTimeZone")
            ' The time zone unit label takes its own key "hour", separate from the zone label.
            Lbl_Cnfg_LclTmZn_Unt.Text = languageDict("hour")
            ' *********************** D500_CONFIG_DEVICEMODULE_TIME ************

            ' *********************** D500_CONFIG_DEVICEMODULE_DATALOG ************
            TbPg_DevCnfgDataLog.Text = languageDict("DataLogging")
            ' The data logging tab page and its group box share one key. The period label's unit
            ' uses "sec", like the timer units above.
            GrpBx_Cnfg_DtLog_Period.Text = languageDict("DataLogging")
            Lbl_Cnfg_DtLogPeriod.Text = languageDict("Period")
            Lbl_Cnfg_DtLogPeriod_Unt.Text = languageDict("sec")
            ' *********************** D500_CONFIG_DEVICEMODULE_DATALOG ************

            ' *********************** D500_CONFIG_GENERATOR_TOPOLOGY ************
            TbPg_GensCnfgCnt.Text = languageDict("Topology")
            ' The connection type list's three items are replaced at indexes 0 to 2, so the list
            ' must already hold three items. The index chosen before the switch still names the
            ' same topology.
            GrpBx_Cnfg_Gens_ConTyp.Text = languageDict("ConnectionType")
            CmbBx_Cnfg_Gens_ConTyp.Items(0) = languageDict("3Phase4WireStar")
            CmbBx_Cnfg_Gens_ConTyp.Items(1) = languageDict("SinglePhase2Wire")
            CmbBx_Cnfg_Gens_ConTyp.Items(2) = languageDict("2Phase3WireL1-L2")
            ' *********************** D500_CONFIG_GENERATOR_TOPOLOGY ************

            ' *********************** D500_CONFIG_GENERATOR_OPTIONS ************
            TbPg_GensCnfgOpt.Text = languageDict("Options")
            ' The voltage transformer group and its ratio label are the only captions set on this
            ' page.
            GrpBx_Cnfg_Gens_VltTrf.Text = languageDict("VoltageTransformer")
            Lbl_Cnfg_GnVltTrns.Text = languageDict("Ratio")
            ' *********************** D500_CONFIG_GENERATOR_OPTIONS ************

            ' *********************** D500_CONFIG_GENERATOR_VOLTAGE ************
            TbPg_GensCnfgVolt.Text = languageDict("Voltage")
            ' *********************** D500_CONFIG_GENERATOR_VOLTAGE ************

            ' *********************** D500_CONFIG_GENERATOR_FREQUENCY ************
            TbPg_GensCnfgFrq.Text = languageDict("Frequency")
            ' *********************** D500_CONFIG_GENERATOR_FREQUENCY ************

            ' *********************** D500_CONFIG_GENERATOR_CURRENT ************
            TbPg_GensCnfgCur.Text = languageDict("Current")
            ' *********************** D500_CONFIG_GENERATOR_CURRENT ************

            ' *********************** D500_CONFIG_GENERATOR_LOAD ************
            TbPg_GensCnfgLoad.Text = languageDict("Load")
            ' *********************** D500_CONFIG_GENERATOR_LOAD ************

            ' *********************** D500_CONFIG_ELECTRICAL_LOADMANGEMENT ************
            TbPg_ElcCnfgTHD.Text = languageDict("LoadManagement")
            ' *********************** D500_CONFIG_ELECTRICAL_LOADMANGEMENT ************

            ' *********************** D500_CONFIG_ENGINE_OPTIONS ************
            TbPg_EngineCnfgOpt.Text = languageDict("Options")
            ' The engine tab pages with numbered field names receive the Speed, MPU, Battery and
            ' Crank captions. Which page shows which caption is decided only by these lines, not
            ' by the field names.
            TbPg_EngineCnfgL0.Text = languageDict("Speed")
            TbPg_EngineCnfgL1.Text = languageDict("MPU")
            TbPg_EngineCnfgL2.Text = languageDict("Battery")
            TbPg_EngineCnfgTemp1.Text = languageDict("Crank")
            ' The fuel counter controls follow: a group box, a check box and two labels, plus two
            ' combo lists whose items are replaced at indexes 0 and 1.
            GrpBx_Cnfg_Eng_FlCounters.Text = languageDict("Counters")
            ChckBx_FuelCounterPulsesFromMPU.Text = languageDict("FuelCounterPulsesfromMPU")
            Label84.Text = languageDict("FuelLevCntUnit")
            ' Unit items Liter and Gallon, then count types Filling and Consumption, sit at fixed
            ' indexes, so each selection keeps its meaning across languages.
            CmbBx_FuelVolumeUnit.Items(0) = languageDict("Liter")
            CmbBx_FuelVolumeUnit.Items(1) = languageDict("Gallon")
            Lbl_FuelCntType.Text = languageDict("FuelCntType")
            CmbBx_FuelCntType.Items(0) = languageDict("Filling")
            CmbBx_FuelCntType.Items(1) = languageDict("Consumption")
            ' *********************** D500_CONFIG_ENGINE_OPTIONS ************

            ' *********************** D500_CONFIG_ENGINE_COOLANT ************
            TbPg_EngineCnfgTemp2.Text = languageDict("Coolant")
            ' *********************** D500_CONFIG_ENGINE_COOLANT ************

            ' *********************** D500_CONFIG_ENGINE_ANALOGINPUTS ************
            TbPg_Snd1Cnfg.Text = languageDict("Sender01")
            ' Only the first sender's tab page and type group are captioned here. The graph label
            ' and edit button are set for senders 1 to 3.
            GrpBx_Typ_Snd1.Text = languageDict("Type")
            Lbl_GrpEdit_Snd1.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd1.Text = languageDict("Edit")
            Lbl_GrpEdit_Snd2.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd2.Text = languageDict("Edit")
            Lbl_GrpEdit_Snd3.Text = languageDict("SenderGraph")
            Btn_GrphEdit_Snd3.Text = languageDict("Edit")
            ' *********************** D500_CONFIG_ENGINE_ANALOGINPUTS ************

            ' *********************** D500_CONFIG_ALARM_INPUTS_STANDART ************
            TbPg_DigINStd1Cnfg.Text = languageDict("Std.Inputs(01-08)")
            ' The standard input page's nine column captions are set by name. None of them carries
            ' a number, so their order among these lines does not matter.
            Lbl_DigINStd1Cnfg_Cap_No.Text = languageDict("Input")
            Lbl_DigINStd1Cnfg_Cap_Fnc.Text = languageDict("InputFunction")
            Lbl_DigINStd1Cnfg_Cap_LcdStr.Text = languageDict("LcdString")
            Lbl_DigINStd1Cnfg_Cap_Ltch.Text = languageDict("Latching")
            Lbl_DigINStd1Cnfg_Cap_Alrm.Text = languageDict("Alarm")
            Lbl_DigINStd1Cnfg_Cap_Smpl.Text = languageDict("Sampling")
            Lbl_DigINStd1Cnfg_Cap_Cntc.Text = languageDict("Contact")
            Lbl_DigINStd1Cnfg_Cap_Swtc.Text = languageDict("Switch")
            Lbl_DigINStd1Cnfg_Cap_IDly.Text = languageDict("InputDelay")
            ' *********************** D500_CONFIG_ALARM_INPUTS_STANDART ************

            ' *********************** D500_CONFIG_ALARM_OUTPUTS_STANDART ************
            TbPg_DigOUTStdCnfg.Text = languageDict("StdOutputs(0106)")
            ' The standard output page has one pair of column captions. Each extension output page
            ' holds two pairs, numbered 1 and 2, set from the same two keys.
            Lbl_DigOUTStdCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTStdCnfg_Cap_Fnc.Text = languageDict("OutputFunction")
            TbPg_DigOUTExt1Cnfg.Text = languageDict("Ext.Outputs(09-24)")
            Lbl_DigOUTExt1Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt1Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt1Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            TbPg_DigOUTExt2Cnfg.Text = languageDict("Ext.Outputs(25-40)")
            Lbl_DigOUTExt2Cnfg_Cap_No1.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc1.Text = languageDict("OutputFunction")
            Lbl_DigOUTExt2Cnfg_Cap_No2.Text = languageDict("Output")
            Lbl_DigOUTExt2Cnfg_Cap_Fnc2.Text = languageDict("OutputFunction")
            ' The LED output page reuses the "Output" and "OutputFunction" keys, so its columns
            ' match the other output pages word for word.
            TbPg_DigOUTLedCnfg.Text = languageDict("Leds(01-04)")
            Lbl_DigOUTLedCnfg_Cap_No.Text = languageDict("Output")
            Lbl_DigOUTLedCnfg_Cap_Fnc.Text = languageDict("OutputFunction")
            ' *********************** D500_CONFIG_ALARM_OUTPUTS_STANDART ************

            ' *********************** D500_CONFIG_COMMUNICATION_OPTIONS ************
            TbPg_ComCnfgOpt1.Text = languageDict("Basic")
            ' The basic communication page sets the Modbus group, then the refresh timers, then
            ' the modem group. Each timer value has a separate unit label keyed "sec".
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
            ' The modem selection list is replaced at indexes 0 to 5, so it must already hold six
            ' items. These keys read as compact codes, and translations may keep them as they are.
            CmbBx_Cnfg_MdmSlct.Items(0) = languageDict("NoModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(1) = languageDict("IntModemNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(2) = languageDict("GSMDTKMNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(3) = languageDict("GSMGNRCNoGPS")
            CmbBx_Cnfg_MdmSlct.Items(4) = languageDict("NoMDMGPSonRS232")
            CmbBx_Cnfg_MdmSlct.Items(5) = languageDict("IntMDMGPSonRS232")
            GrpBx_Cnfg_Comm_EngStr.Text = languageDict("Engine")
            ' The engine identity group sets serial number and site labels, then two generically
            ' named labels for latitude and longitude.
            Lbl_Cnfg_EngSrlNum.Text = languageDict("SerialNumber")
            Lbl_Cnfg_SiteId.Text = languageDict("SiteId")
            Label230.Text = languageDict("Latitude")
            Label231.Text = languageDict("Longitude")
            ' *********************** D500_CONFIG_COMMUNICATION_OPTIONS ************

            ' *********************** D500_CONFIG_COMMUNICATION_IPSETTINGS ************
            TbPg_ComCnfgOpt2.Text = languageDict("IPSettings")
            ' The IP settings page covers the web group's two check boxes and port label, then the
            ' user IP group with three numbered labels.
            GrpBx_Cnfg_Comm_Web.Text = languageDict("Web")
            ChckBx_Cnfg_WebCntrl.Text = languageDict("ControlEnable")
            ChckBx_Cnfg_WebPrgrm.Text = languageDict("ProgrammingEnable")
            Lbl_Cnfg_WebSrvrPort.Text = languageDict("ServerTCP/IPPort")
            GrpBx_Cnfg_Comm_UsrIPAdr.Text = languageDict("UserIPMask")
            Lbl_Cnfg_UsrIpAdr1.Text = languageDict("IP#1")
            Lbl_Cnfg_UsrIpAdr2.Text = languageDict("IP#2")
            Lbl_Cnfg_UsrIpAdr3.Text = languageDict("IP#3")
            ' The server address group uses "Address#1", "Address#2" and a shared "Port" key. The
            ' same keys reappear under the SNTP group on the Ethernet page.
            GrpBx_Cnfg_Comm_RbwIPAdr.Text = languageDict("RainbowServer")
            Lbl_Cnfg_RbwSrvrAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_RbwSrvrAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_RbwSrvrPort1.Text = languageDict("Port")
            Lbl_Cnfg_RbwSrvrPort2.Text = languageDict("Port")
            GrpBx_Cnfg_Comm_AnnIPAdr.Text = languageDict("AnnIPAddr")
            ' *********************** D500_CONFIG_COMMUNICATION_IPSETTINGS ************

            ' *********************** D500_CONFIG_COMMUNICATION_EMAIL ************
            TbPg_ComCnfgEmail.Text = languageDict("Email")
            ' The email page's SMTP group labels port, server, account and password. The email
            ' group follows with three event check boxes and three address labels.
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
            ' *********************** D500_CONFIG_COMMUNICATION_EMAIL ************

            ' *********************** D500_CONFIG_COMMUNICATION_GSM ************
            TbPg_ComCnfgGsm.Text = languageDict("GSM")
            ' The GSM page's enable group holds eight check boxes. Only their captions change;
            ' their Checked state is left alone.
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
            ' The GSM miscellaneous and APN groups each set their captions by name. The APN labels
            ' reuse generic keys such as "Name" and "UserName".
            Lbl_Cnfg_SimCPin.Text = languageDict("GSMSimCardPinNo")
            Lbl_Cnfg_MsgSrvcNum.Text = languageDict("ServiceCenterNo")
            GrpBx_Cnfg_Comm_Apn.Text = languageDict("APN")
            Lbl_Cnfg_ApnNm.Text = languageDict("Name")
            Lbl_Cnfg_ApnUsrNm.Text = languageDict("UserName")
            Lbl_Cnfg_ApnUsrPsw.Text = languageDict("UserPassword")
            ' The SMS number labels "No#1" to "No#4" are separate keys, not a base word with a
            ' number appended, so each can be translated on its own.
            GrpBx_Cnfg_Comm_SmsNo.Text = languageDict("SMSPhoneNumber")
            Lbl_Cnfg_MsgNum1.Text = languageDict("No#1")
            Lbl_Cnfg_MsgNum2.Text = languageDict("No#2")
            Lbl_Cnfg_MsgNum3.Text = languageDict("No#3")
            Lbl_Cnfg_MsgNum4.Text = languageDict("No#4")
            ' *********************** D500_CONFIG_COMMUNICATION_GSM ************

            ' *********************** D500_CONFIG_COMMUNICATION_ETHERNET ************
            TbPg_ComCnfgEthr.Text = languageDict("Ethernet")
            ' On the Ethernet page, the tab page and its group both use "Ethernet", and the enable
            ' check box reuses the plain "Enable" key that also labels the GSM group.
            GrpBx_Cnfg_Comm_Ethr.Text = languageDict("Ethernet")
            ChckBx_Cnfg_EthrntEnb.Text = languageDict("Enable")
            ChckBx_Cnfg_EthrntGtwyEnb.Text = languageDict("EthernettoRS485GatewayEnable")
            GrpBx_Cnfg_Comm_IPAdr.Text = languageDict("IPAddress")
            Lbl_Cnfg_NtwIpAdr.Text = languageDict("NetworkIP")
            Lbl_Cnfg_GwyIpAdr.Text = languageDict("GatewayIP")
            Lbl_Cnfg_IpSubMsk.Text = languageDict("SubnetMask")
            ' The SNTP group reuses the address and port keys of the server group on the IP
            ' settings page, so one entry changes captions on both pages.
            GrpBx_Cnfg_Comm_Eth_SNTP.Text = languageDict("SNTPPrmtrs")
            Lbl_Cnfg_SNTP_RfrshRt.Text = languageDict("SNTPRefreshRate")
            Lbl_Cnfg_SNTPAdr1.Text = languageDict("Address#1")
            Lbl_Cnfg_SNTPAdr2.Text = languageDict("Address#2")
            Lbl_Cnfg_SNTPPort1.Text = languageDict("Port")
            Lbl_Cnfg_SNTPPort2.Text = languageDict("Port")
            ' *********************** D500_CONFIG_COMMUNICATION_ETHERNET ************

            ' *********************** D500_CONFIG_COMMUNICATION_RS485 ************
            TbPg_ComCnfgRS485.Text = languageDict("RS485RS232")
            ' The RS-485 group is the last section. Its keys contain a hyphen ("RS-485Enable"),
            ' while the group caption key has none.
            GrpBx_Cnfg_Comm_RS485.Text = languageDict("RS485")
            ChckBx_Cnfg_Rs485Enb.Text = languageDict("RS-485Enable")
            Lbl_Cnfg_Rs485_Baud.Text = languageDict("RS-485BaudRate")
            ' This is the final assignment. Because it comes last, it changes only when every
            ' lookup above it has succeeded.
            ChckBx_Cnfg_MdbMstrAct.Text = languageDict("ModbusMasterActive")
            ' *********************** D500_CONFIG_COMMUNICATION_RS485 ************

        Catch ex As Exception
            ' The exception is handled here and not rethrown, so the method returns normally and
            ' its caller cannot tell a partial relabel from a complete one. The box shows only
            ' ex.Message, under the title held in MsgBxPrgTitleStr.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
