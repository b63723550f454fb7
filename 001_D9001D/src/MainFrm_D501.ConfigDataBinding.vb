' Fills the configuration form's combo boxes with their option lists and starting selections, and
' keeps each digital-input text box usable only when its function combo box sits at index 0. The
' setup routines DataBndConfig, DigInStrASCII, DataBndDigIN, DataBndDigOUT, DataBndAnIN and
' DataBndMisc each wrap their steps in one Try, so the first exception skips every later step in
' that routine and is not shown to the user. DataBndDigIN sets each function combo box to index 1,
' which raises the handler below and disables the matching text box, so the handler and the
' binding code work together. Only the J1939 lists are cleared before being refilled; every other
' list is appended to, so running a binding routine twice duplicates its items.
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports AquaGauge

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared handler for the digital-input function combo boxes: it finds the text box paired with
    ''' the sender and enables it only for the first function entry. It runs both when the user
    ''' picks a function and when code sets SelectedIndex, as DataBndDigIN does at startup.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                      Handles _
                                                       CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, _
                                                       CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged

        ' Sender cast to ComboBox; the cast holds because only combo boxes are listed in the
        ' Handles clause.
        Dim CmbBx_DigIN As ComboBox
        ' Starts as Nothing and is only set by a matching Case below, so any combo box added to
        ' the Handles list needs its own Case here or the Enabled lines below will dereference
        ' Nothing.
        Dim Mskd_TxtBx_Cnfg_DigIN As MaskedTextBox = Nothing

        ''Store the Parent ComboBox Control from Sender
        CmbBx_DigIN = CType(sender, ComboBox)

        ' Find the MaskedTextBox that belongs to the ComboBox by its name
        Select Case CmbBx_DigIN.Name
            ' Pairing is by equality of the control's Name string, so renaming a combo box in the
            ' designer keeps working as long as its Case uses the same control's Name property.
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN08
            Case CmbBx_Cnfg_Fnc_DigIN13.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN44
        End Select

        ' Index 0 enables the text box; any other index disables it, including -1 when the
        ' selection is cleared. Example: DataBndDigIN sets index 1, so every paired text box
        ' starts disabled.
        If (CmbBx_DigIN.SelectedIndex = 0) Then
            Mskd_TxtBx_Cnfg_DigIN.Enabled = True
        Else
            Mskd_TxtBx_Cnfg_DigIN.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Puts the general, exerciser, mains/generator, modem, RS485, service and J1939 controls into
    ''' their starting state, then refreshes the displayed values. Most combo boxes get no items
    ''' here, so they must already hold items from elsewhere; setting index 0 on an empty list
    ''' throws, which ends the routine before RfrshDisplydVal runs.
    ''' </summary>
    Private Sub DataBndConfig()
        Try

            'Set Genset Default Zoom Display and Bind Them with Combo Box
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0

            'Set Display Language Bind to Language
            CmbBx_Cnfg_Lng.SelectedIndex = 0

            ''Protection Related to Data binding of Config Tab only
            SetRelatedDataBind()

            ' Exerciser controls start at their first entry and disabled: for each of the seven
            ' schedule slots the week and day combo boxes are reset to index 0 and disabled along
            ' with the start and duration time pickers.
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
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

            ''Bind Mains Configure Control Memmbers to Default value only at Start

            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The connection-type picture is assigned explicitly here together with index 0, so
            ' the combo box and the picture start in step.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2


            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            ' Generator connection type starts the same way as mains: index 0 with the same
            ' starting picture.
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0


            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0


            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0

            '' Set Modm combo Box to Gsm allways
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0

            ''Set Modem Baudrate to default value
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            ''Set RS485 Baudrate to default value
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0


            'Set Number of Pole of RPM Type
            CmbBx_PolNum_Rpm.SelectedIndex = 0

            'Set Default Value of Loss of Signal Alarm Level
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0

            'Set Default Value of Service AlarmLevel
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            '' Bind CAN Bus ECU Brand Name and ECU Type Name 
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' Clear runs before AddRange, so calling DataBndConfig again does not duplicate the
            ' J1939 brand and type entries, unlike the other lists bound in this file.
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            ''Selected Index Should be 0
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            ' Index 0 needs J1939EngineBrandStr and J1939EngineTypeStr to be non-empty; an empty
            ' array makes this throw and skips the alarm-level defaults and the display refresh.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            'Set Default Value of J1939 AlarmLevel
            'Default --> Alarm Level =0 ,Warning = 0
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            ' Alarm-level combo boxes for the two J1939 alarms shown here both start at their
            ' first entry.
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            'Refresh Display 
            RfrshDisplydVal()

        Catch ex As Exception
            ' The message box branch never runs, so a failure in any step above ends DataBndConfig
            ' with no visible error and leaves the rest of the defaults unset.
            If (False) Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Walks every page of the digital-input tab control and sets AsciiOnly to False on each
    ''' MaskedTextBox it reaches, so those boxes accept characters outside the ASCII range.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            ''Allow non-ASCII text in every MaskedTextBox of the Digital Input pages
            Dim CheckCntrl As Control
            Dim I As Byte
            Dim MsktxtBx As MaskedTextBox
            Dim Tabcntrl As New TabControl

            ' Each page is expected to hold one container at Controls index 0 whose children are
            ' scanned; text boxes placed elsewhere on the page are not reached, and a page with no
            ' controls throws at Item(0), stopping the scan for all later pages.
            Tabcntrl = TbCntrl_DigINCnfg
            I = 0                                                   ' Only Initial time

            '''''Scan Digital Input TabControl Pages
            For Each TbPg As TabPage In Tabcntrl.TabPages
                ' Traverse Each Control page
                For Each CheckCntrl In TbPg.Controls.Item(0).Controls  ' for each page control found
                    ' TypeOf filters the container's children so the cast below cannot fail; other
                    ' control types are skipped.
                    If TypeOf (CheckCntrl) Is MaskedTextBox Then ' check for textbox 
                        MsktxtBx = CType(CheckCntrl, MaskedTextBox) 'as you reach a textbox then cast it.                      
                        ' With AsciiOnly False, MaskedTextBox allows non-ASCII characters such as
                        ' accented letters in the input names.
                        MsktxtBx.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            ' Failures are caught and not shown, since this branch never runs.
            If (False) Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub
    ''--------------------------------------------------------------------------------------------------
    ''Sub         : DataBndDigIN
    ''Parameters  : 
    ''Return      :
    ''Description : It binds Logical name with ComboBox
    ''--------------------------------------------------------------------------------------------------
    Private Sub DataBndDigIN()
        ' Fills the function, latch, alarm, sample, contact, switch and delay combo boxes on the
        ' five digital-input pages, choosing each list by a substring of the control's name.
        Try
            Dim CmbBx As ComboBox
            ' VB array bounds are inclusive, so LgcTbPg(4) holds five pages, indexes 0 to 4,
            ' matching the loop below.
            Dim LgcTbPg(4) As TabPage
            Dim I As Integer
            Dim Cntrbx As Control

            ''Bind DigIn Logical Names to TabpPage Control 
            LgcTbPg(0) = TbPg_DigINStd1Cnfg
            LgcTbPg(1) = TbPg_DigINExt1Cnfg
            LgcTbPg(2) = TbPg_DigINExt2Cnfg
            LgcTbPg(3) = TbPg_DigINExt3Cnfg
            LgcTbPg(4) = TbPg_DigINExt4Cnfg

            '
            'Bind DigIn Default Function to Combo Box
            'Bind DigIn Latch, Alarm, Sample, Contact, Switch and Delay to Combo Box
            For I = 0 To 4
                ' Same layout rule as DigInStrASCII: only the children of the first control on
                ' each page are searched.
                For Each Cntrbx In LgcTbPg(I).Controls.Item(0).Controls
                    If TypeOf (Cntrbx) Is ComboBox Then


                        ' InStr returns the 1-based position of the text or 0 when absent, so this
                        ' is a "name contains" test; for example "CmbBx_Cnfg_Fnc_DigIN01" gives 1
                        ' and matches. The ElseIf chain means the first matching prefix decides
                        ' the list.
                        If (InStr(Cntrbx.Name, "CmbBx_Cnfg_Fnc_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            ' Items are appended without clearing, so a second call doubles every
                            ' function list.
                            CmbBx.Items.AddRange(DigINDefStr)

                            ''DigIN Function default value is Generator Start,=1
                            CmbBx.SelectedIndex = 1

                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_Ltch_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            ' InCnfgStr entries 1 to 6 supply the latch, alarm, sample, contact,
                            ' switch and delay lists in that order; entry 0 is not used here.
                            CmbBx.Items.AddRange(InCnfgStr(1))
                            CmbBx.SelectedIndex = 0
                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_Alrm_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(2))
                            CmbBx.SelectedIndex = 0
                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_Smpl_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(3))
                            CmbBx.SelectedIndex = 0
                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_Cntc_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(4))
                            CmbBx.SelectedIndex = 0
                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_Swtc_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(5))
                            CmbBx.SelectedIndex = 0
                        ElseIf (InStr(Cntrbx.Name, "CmbBx_Cnfg_IDly_DigIN") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(6))
                            ' Delay combo boxes also start at their first entry, like the other
                            ' five option lists.
                            CmbBx.SelectedIndex = 0

                        End If

                    End If
                Next
            Next
        Catch ex As Exception
            ' Errors are caught and not shown, since this branch never runs.
            If (False) Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''--------------------------------------------------------------------------------------------------
    ''Sub         : DataBndDigOUT
    ''Parameters  : 
    ''Return      :
    ''Description : It binds Logical name with ComboBox
    ''--------------------------------------------------------------------------------------------------
    Private Sub DataBndDigOUT()
        ' Fills every digital-output function combo box on the four output pages with one combined
        ' list and records the same combined list in AlarmsStringForOutPuts.
        Try
            Dim CmbBx As ComboBox
            ' Four pages, indexes 0 to 3, the last being the LED page.
            Dim LgcTbPg(3) As TabPage
            Dim I As Integer
            Dim Cntrbx As Control


            ''Bind DigOut Logical Names to TabpPage Control 
            LgcTbPg(0) = TbPg_DigOUTStdCnfg
            LgcTbPg(1) = TbPg_DigOUTExt1Cnfg
            LgcTbPg(2) = TbPg_DigOUTExt2Cnfg
            LgcTbPg(3) = TbPg_DigOUTLedCnfg

            ' AlarmsStringForOutPuts is built in the same order as each combo box's items below,
            ' so combo index i names list entry i. Example: if DigOUTDefStr has 10 entries, index
            ' 10 is the first shutdown entry. The list is appended to, not cleared, so a second
            ' call doubles it and breaks that alignment only if combo boxes are refilled
            ' differently.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)

            '
            'Bind DigOut Default Function to Combo Box
            For I = 0 To 3
                For Each Cntrbx In LgcTbPg(I).Controls.Item(0).Controls
                    If TypeOf (Cntrbx) Is ComboBox Then
                        ' Only combo boxes whose names contain the function prefix get the list;
                        ' other combo boxes on these pages are left untouched.
                        If (InStr(Cntrbx.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> 0) Then
                            CmbBx = CType(Cntrbx, ComboBox)
                            '
                            CmbBx.Items.AddRange(DigOUTDefStr)
                            CmbBx.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBx.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBx.Items.AddRange(DigOUTWarnDefStr)

                            ' Every output starts at the first entry of the combined list, which
                            ' comes from DigOUTDefStr.
                            CmbBx.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Errors are caught and not shown, since this branch never runs.
            If (False) Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''--------------------------------------------------------------------------------------------------
    ''Sub         : DataBndAnIN
    ''Parameters  : 
    ''Return      :
    ''Description : It binds Sender Name,Alarm Type ,Alarm Handling And Open Alarm With Respective 
    ''             : ComboBox
    ''--------------------------------------------------------------------------------------------------
    Private Sub DataBndAnIN()
        ' Binds the same four lists to each of the three sender groups: the sender name list, then
        ' SndCnfgStr entries 2, 3 and 4 for alarm type, alarm handling and open alarm. Each combo
        ' box starts at index 0, and a failure in one group skips the groups after it.
        Try

            ''Bind Sender Name Grbs1 to Sender Name
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            ' Index 0 needs SenderNameStr to be non-empty; otherwise this throws and none of the
            ' remaining sender combo boxes are set.
            CmbBx_SndTyp_Snd1.SelectedIndex = 0


            '' Bind Alarm Type Grbs1 to Alarm Type
            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0


            ''Bind Alarm Handling Grbs1 to Alarm Handling
            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0


            ''Bind Open Alarm Grbs1 to Open Alarm
            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0


            ''Bind Sender Name Grbs2 to Sender Name
            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            ' Second sender group repeats the first group's lists so all three groups offer
            ' identical choices.
            CmbBx_SndTyp_Snd2.SelectedIndex = 0

            ''Bind Alarm Type Grbs2 to Alarm Type
            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0

            ''Bind Alarm Handling Grbs2 to  Alarm Handling
            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0

            ''Bind Open Alarm Grbs2 to  Open Alarm
            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            ''Bind Sender Name Grbs3 to Sender Name
            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            ' Third sender group, same lists and starting index as the first two.
            CmbBx_SndTyp_Snd3.SelectedIndex = 0

            ''Bind Alarm Type Grbs3 to Alarm Type
            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0


            ''Bind Alarm Handling Grbs3 to Alarm Handling
            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0

            ''Bind Open Alarm Grbs3 to Open Alarm
            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

        Catch ex As Exception
            ' Errors are caught and not shown, since this branch never runs.
            If (False) Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''--------------------------------------------------------------------------------------------------
    ''Sub         : DataBndMisc
    ''Parameters  : 
    ''Return      :
    ''Description : It Bind Harmonics ComboBox with Harmonics Expression values.
    ''--------------------------------------------------------------------------------------------------
    Private Sub DataBndMisc()
        ' Loads the harmonics channel labels and selects the entry given by the current value of
        ' HarmChnIx.
        Try
            ''It Bind Harmonics ComboBox with Harmonics Expression values.
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' HarmChnIx must be between 0 and the label count minus 1, or -1 for no selection; any
            ' other value throws and is swallowed by the Catch below, leaving the list filled but
            ' nothing selected.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception
            If (False) Then
                ' Errors are caught and not shown, since this branch never runs.
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

End Class
End Namespace
