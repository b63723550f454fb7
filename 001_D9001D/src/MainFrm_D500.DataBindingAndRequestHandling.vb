' Fills the main form's combo boxes with their item lists and starting selections, and runs
' whichever queued request is flagged in RequestType. DataBndConfig resets the general
' configuration controls, disables the seven exerciser schedule slots, calls SetRelatedDataBind
' for the unit-function list, loads the J1939 lists and ends with RfrshDisplydVal. The digital
' input and output binders walk the first container on each tab page and recognise combo boxes by
' a substring of their name. FindIndexSetSenderTable copies one sender curve from the sender
' dictionaries into SndTable. HandleRequest clears FastRqstRspns, runs the requested action and
' clears RequestPending, and restarts PollingTimer in every case except 1 and 10.
Imports System.IO.Ports
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Private Function"                           ' Private Functions: Definition
    '*******************************************************************************

#Region "Init Component Datas"
    ''' <summary>
    ''' Sets each configuration combo to its first entry, so every one of them must already hold
    ''' items, since SelectedIndex = 0 on an empty list throws. Any throw skips all later steps,
    ''' including the closing RfrshDisplydVal call.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            'Config.General
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            'Config.Language
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            'Config.Unit Function
            SetRelatedDataBind()
            ''Mains Config
            ''power meter
            ChckBx_Cnfg_MdExrOnLd.Enabled = False

            ' The seven exerciser slots are handled the same way: the week and day combos start at
            ' their first entry, and both combos and both time pickers are disabled. They stay
            ' disabled until other code sets Enabled again.
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False

            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False

            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False

            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False

            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False

            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False

            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False

            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False

            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False

            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False

            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False

            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False

            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            ''Connection Type
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The connection picture is assigned directly next to index 0. This method does not
            ' derive it from the selection.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            ''Gen Config
            ''Connection Type
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            ''Gen Protection
            ''gen unbalanced protection
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            ''gen over current
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            ''gen unbalanced current
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            'Config.Com Setup
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            'Modem Baud Rate
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            ' RS485
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0
            'Config.Alarms
            '''' Counters
            ''RPM threshold level set
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            ''Loss Of Signal Alarm Level set
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            ''service1 - 2 - 3
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0
            'J1939
            'Eng brand
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' Clearing before AddRange stops repeated calls from duplicating the engine lists. The
            ' digital and analog binders below append without clearing.
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            'Ecu type
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)

            ' Both selections are made only after both lists are filled. If either source array is
            ' empty, this line throws and the remaining lines are skipped.
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            '----------------------------------------------
            RfrshDisplydVal()

        Catch ex As Exception
            If False = True Then MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "DataBind Digital IN"
#Region "Make Ascii=False DigIn MaskText Box"
    ''' <summary>
    ''' Lets every masked text box on the digital input tabs accept non-ASCII characters by setting
    ''' AsciiOnly to False, so localized text can be typed into the masks.
    ''' </summary>
    Private Sub DigInStrASCII()
        Dim MskText As System.Windows.Forms.MaskedTextBox

        Try
            Dim TbCntrl_DigIN As New TabControl
            TbCntrl_DigIN = TbCntrl_DigINCnfg


            Dim TabCount As Byte = 0

            For Each TbPg As TabPage In TbCntrl_DigIN.TabPages

                ' Only the direct children of the page's first control are searched. Masked boxes
                ' nested deeper or placed straight on the page are left alone, and a page with no
                ' controls throws here, ending the walk for all remaining pages.
                For Each SbCntr As Control In TbPg.Controls(0).Controls
                    If TypeOf SbCntr Is MaskedTextBox Then
                        MskText = SbCntr
                        MskText.AsciiOnly = False
                    End If
                Next
            Next


        Catch ex As Exception
            If False = True Then MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Fills the function, latch, alarm, sample, contact, switch and delay combos on the standard
    ''' input page and the four extension pages. Each combo is found by name substring inside the
    ''' first container of its page.
    ''' </summary>
    Private Sub DataBndDigIN()
        Dim CmbBox As ComboBox

        Try

            ' Declared with upper bound 4, so the array holds five pages, indexed 0 to 4.
            Dim TabPgDigIN(4) As TabPage
            TabPgDigIN(0) = TbPg_DigINStd1Cnfg
            TabPgDigIN(1) = TbPg_DigINExt1Cnfg
            TabPgDigIN(2) = TbPg_DigINExt2Cnfg
            TabPgDigIN(3) = TbPg_DigINExt3Cnfg
            TabPgDigIN(4) = TbPg_DigINExt4Cnfg

            For TabCount As Integer = 0 To 4

                For Each SbCntr As Control In TabPgDigIN(TabCount).Controls(0).Controls

                    ' Io
                    If TypeOf SbCntr Is ComboBox Then
                        ' InStr returns the 1-based position of the substring, or 0 when it is
                        ' absent, and any nonzero value counts as True. A name containing the
                        ' prefix anywhere therefore matches, and the first matching ElseIf wins.
                        If InStr(SbCntr.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            CmbBox = SbCntr
                            ' Items are appended without clearing, so a second call doubles every
                            ' list. Function combos default to index 1, the second entry, so
                            ' DigINDefStr needs at least two entries. All other kinds default to
                            ' 0.
                            CmbBox.Items.AddRange(DigINDefStr)
                            CmbBox.SelectedIndex = 1

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            CmbBox = SbCntr
                            ' InCnfgStr indices 1 through 6 supply the six remaining combo kinds,
                            ' in the order they are tested. Index 0 is not read here.
                            CmbBox.Items.AddRange(InCnfgStr(1))
                            CmbBox.SelectedIndex = 0

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(InCnfgStr(2))
                            CmbBox.SelectedIndex = 0

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(InCnfgStr(3))
                            CmbBox.SelectedIndex = 0

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(InCnfgStr(4))
                            CmbBox.SelectedIndex = 0

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(InCnfgStr(5))
                            CmbBox.SelectedIndex = 0

                        ElseIf InStr(SbCntr.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(InCnfgStr(6))
                            CmbBox.SelectedIndex = 0
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            If False = True Then MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "DataBind Digital OUT"
    ''' <summary>
    ''' Fills every output function combo on the standard, extension and LED pages with the same
    ''' concatenated list. It also builds AlarmsStringForOutPuts from the four lists in the same
    ''' order.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Dim CmbBox As ComboBox
        Try

            Dim TbPg_DIGOUT(3) As TabPage
            TbPg_DIGOUT(0) = TbPg_DigOUTStdCnfg
            TbPg_DIGOUT(1) = TbPg_DigOUTExt1Cnfg
            TbPg_DIGOUT(2) = TbPg_DigOUTExt2Cnfg
            TbPg_DIGOUT(3) = TbPg_DigOUTLedCnfg

            ' The shared list is built in the same order the combos receive their items, so a
            ' combo's SelectedIndex points at the same entry here. For example, if DigOUTDefStr
            ' held 10 entries, index 10 would be the first shutdown entry in both. This list is
            ' appended on each call and never cleared.
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTWarnDefStr)

            For TabCount As Integer = 0 To 3

                For Each SbCntr As Control In TbPg_DIGOUT(TabCount).Controls(0).Controls

                    ' Io
                    If TypeOf SbCntr Is ComboBox Then
                        ' The order of the four AddRange calls below fixes the meaning of each
                        ' index. It must stay identical to the order used for
                        ' AlarmsStringForOutPuts.
                        If InStr(SbCntr.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            CmbBox = SbCntr
                            CmbBox.Items.AddRange(ModBusRam.DigOUTDefStr)
                            CmbBox.Items.AddRange(ModBusRam.DigOUTShtDwnDefStr)
                            CmbBox.Items.AddRange(ModBusRam.DigOUTLdDmpDefStr)
                            CmbBox.Items.AddRange(ModBusRam.DigOUTWarnDefStr)
                            CmbBox.SelectedIndex = 0
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            If False = True Then MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "DataBind Analog IN"
    ''' <summary>
    ''' Gives each of the four senders a type list from SenderNameStr and three option lists from
    ''' SndCnfgStr indices 2, 3 and 4. Every combo starts at index 0, and items are appended without
    ''' clearing.
    ''' </summary>
    Private Sub DataBndAnIN()

        Try


            '############################################################
            ' SENDER
            'type
            CmbBx_SndTyp_Snd1.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            ' Alarm Type
            CmbBx_AlrmTyp_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            ' Alarm Handling
            CmbBx_AlrmHndl_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            'open alarm
            CmbBx_OpnAlrm_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            'type
            CmbBx_SndTyp_Snd2.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            ' Alarm Type
            CmbBx_AlrmTyp_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            ' Alarm Handling
            CmbBx_AlrmHndl_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            'open alarm
            CmbBx_OpnAlrm_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            'type
            CmbBx_SndTyp_Snd3.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            ' Alarm Type
            CmbBx_AlrmTyp_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            ' Alarm Handling
            CmbBx_AlrmHndl_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            'open alarm
            CmbBx_OpnAlrm_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

            'type
            CmbBx_SndTyp_Snd4.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd4.SelectedIndex = 0
            ' Alarm Type
            CmbBx_AlrmTyp_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd4.SelectedIndex = 0
            ' Alarm Handling
            CmbBx_AlrmHndl_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd4.SelectedIndex = 0
            'open alarm
            CmbBx_OpnAlrm_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd4.SelectedIndex = 0


        Catch ex As Exception
            If False = True Then MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "DataBind Misc"
    ''' <summary>
    ''' Loads the harmonic channel labels and selects the stored HarmChnIx. That value must lie
    ''' between 0 and the label count minus 1, or the assignment throws.
    ''' </summary>
    Private Sub DataBndMisc()

        Try

            ' harmonic
            CmbBx_HarmChnIx.Items.AddRange(ModBusRam.HarmLableStr)
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception
            If False = True Then MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "DataBind User Page"
    ' UsrText
    ' UsrDigOut

    Private Sub DataBindUsrPg()

        ' Each of the twelve parameter combos is cleared and refilled from UsrPgPrmStr, then set
        ' to its stored index from UsrPgPrmIxBuf(0) to UsrPgPrmIxBuf(11). One out-of-range stored
        ' index throws and skips every later combo and the label loop.
        Try

            ' parameters
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)

            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)

            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)

            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)

            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)

            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)

            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)

            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)
            ' show in sld
            For i As Integer = 0 To 11
                ' The labels get their index straight from the buffer, not from the combos, so
                ' they show the stored choice for slot i.
                SetUsrPgSdwLblIx(i, UsrPgPrmIxBuf(i))
            Next

        Catch ex As Exception
            If False = True Then MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Chooses the unit-function list by DeviceType. Value 1 and value 2 each replace the list with
    ''' a different array and select its first entry. Value 0, and any other value, leaves the
    ''' combo's current items and selection untouched.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            ' unit function
            Select Case DeviceType
                Case 0 'D5

                Case 1 'D7
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

                Case 2 'D5Mgen
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select

        Catch ex As Exception
            If False = True Then MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the sender whose name equals SndInpTypeStr and copies that sender's key/value pairs
    ''' into row SndPgIxTmp of SndTable. Column 0 receives the key and column 1 the value.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Dim ListOfKeyInInSender As Integer = -1


        Dim Ix As Integer = 0
        Try


            ' The scan has no early exit. If several entries share the same name, the key
            ' enumerated last is the one kept.
            For Each paires As KeyValuePair(Of Integer, String) In allSenderDict
                If paires.Value = SndInpTypeStr Then
                    ListOfKeyInInSender = paires.Key
                End If
            Next

            ' -1 means no name matched, and then the table row is left exactly as it was.
            If ListOfKeyInInSender <> -1 Then
                Ix = 0

                ' Only as many slots as the curve has pairs are written; later slots keep their
                ' old contents. For example, a 3-pair curve fills Ix 0 to 2, and Ix 3 onward still
                ' hold the previous sender's values. More pairs than the table's second dimension
                ' throws partway through, leaving the row partly copied.
                For Each paires As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(ListOfKeyInInSender)

                    SndTable(SndPgIxTmp, Ix, 0) = paires.Key
                    SndTable(SndPgIxTmp, Ix, 1) = paires.Value

                    Ix += 1
                Next

            End If

        Catch ex As Exception
            If False = True Then MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the THD chart's Y maximum to ScaleIx. The grid step is 5 up to 40 and 10 above that, so
    ''' 40 gives eight lines and 100 gives ten lines. The ElseIf covers every remaining value, so
    ''' exactly one branch runs.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)


        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx

        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub
#Region "Handling Request"
    ''' <summary>
    ''' Runs the action selected by RequestType. Each case clears FastRqstRspns before the action
    ''' and RequestPending after it. A RequestType outside 0 to 17 does nothing, and RequestPending
    ''' stays set.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType
            Case 0
                MBVariable.FastRqstRspns = False
                ' After the harmonic channel change, polling resumes and the harmonic channel
                ' button is enabled again.
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                BtnHarmChn_Enbl(True)
            Case 1
                MBVariable.FastRqstRspns = False
                ' The password is asked only when protection is on and configuration mode is off.
                ' A failed check falls back to tab 0 instead of the requested MainTabIx.
                If (PassPrtctEnbl = True) And (CnfgModeEnable = False) Then
                    If CheckPassWord() = True Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If

                ' Unlike most cases, tab selection does not restart PollingTimer.
                RequestPending = False

            Case 2
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6
                MBVariable.FastRqstRspns = False
                ' CounterResetIndex must be set by the code that queues this request.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()
            Case 7
                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()
            Case 8
                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                MBVariable.FastRqstRspns = False
                ' Boot mode is the other case that leaves PollingTimer stopped.
                SetDeviceBootMode()
                RequestPending = False
            Case 11
                MBVariable.FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()
            Case 12
                MBVariable.FastRqstRspns = False
                ' The button to simulate is taken from MBVariable.SimButton, which must be set
                ' before the request is queued.
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()
            Case 13
                MBVariable.FastRqstRspns = False
                ' CounterSetAddr and CounterSetVal must both be filled before RequestType 13 is
                ' queued, because they are read only here.
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()
            Case 14
                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 15
                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 16
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()
            Case 17
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()
        End Select
    End Sub
#End Region


#End Region

End Class
End Namespace
