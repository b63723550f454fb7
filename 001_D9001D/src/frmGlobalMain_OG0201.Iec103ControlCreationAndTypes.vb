' Builds, at runtime, grids of bold labels, 0 to 255 numeric spinners and Disable/Enable combo
' boxes on the IEC104 command, IEC103 protection and IEC103 command tab pages, and keeps four
' IEC103 spinners and track bars in step. Each builder adds a header group box of column labels,
' then one group box per row, each placed 40 pixels below the last, filling it through the four
' small create* factory functions. Control names join a prefix, the column or row text and the row
' index, so every row's controls get distinct names. The protection builder calls
' ReadInputOutputCount before laying out rows, because its row filter reads MBVariable.inputCount,
' outputCount and an enable/disable string. The file also declares private record types and enums
' for event logs, jobs, counters, calculations, button states, parameter groups and job ids.
Imports D9001D.Util_OG0201

'Necessary to Add dll references:
'System.Windows.Forms.DataVisualization
'AxInterop.WMPLib
'System.Management;
Imports System.Resources
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "IEC103 Controls Format"

    ''' <summary>
    ''' Lays out the IEC104 command page. The header box sits at (20,15), with column labels from
    ''' x=85 spaced 66 apart. Rows follow at y=55, 95, 135 and so on. Each row holds its row label
    ''' at x=20, spinners at x=86 and 152 and a combo at x=218. arrIEC104CommandCols needs at least
    ''' three entries. Any exception stops the build, and the controls added so far stay on the
    ''' page.
    ''' </summary>
    Private Sub createIEC104CommandControls()
        Try
            Dim pntHdr As New Point
            Dim pntRow As New Point
            ' Point is a structure, so every call below receives a copy of the current position,
            ' and later changes to pntRow or pntHdr never move controls that are already placed.
            pntRow.X = 20
            pntRow.Y = 15
            pntHdr.X = 85
            pntHdr.Y = 15

            Dim grpBox(1) As System.Windows.Forms.GroupBox
            grpBox(0) = createGroupBox("grpBoxCommandHeader", 400, 40, pntRow)
            Me.TabPg_Command.Controls.Add(grpBox(0))

            'Criando as colunas
            For colIndex = 0 To arrIEC104CommandCols.Length - 1
                'Criando labels do cabeçalho
                Dim lblHdr As System.Windows.Forms.Label
                ' Labels are 65 wide but the step is 66, which leaves a one pixel gap between
                ' columns.
                lblHdr = createLabel("lblCommandHeader" & arrIEC104CommandCols(colIndex), arrIEC104CommandCols(colIndex), 65, pntHdr)
                grpBox(0).Controls.Add(lblHdr)
                pntHdr.X = pntHdr.X + 66
            Next

            'Criando as linhas
            For rowIndex = 0 To arrIEC104CommandRows.Length - 1
                ' Y grows before the row box is created, so the first row lands at 55, just under
                ' the 40-high header box at 15.
                pntRow.Y = pntRow.Y + 40
                Dim grpBox2 As System.Windows.Forms.GroupBox
                grpBox2 = createGroupBox("grpBoxCommandRow" & rowIndex.ToString(), 400, 40, pntRow)
                Me.TabPg_Command.Controls.Add(grpBox2)

                'Criando header das linhas
                pntHdr.X = 20
                ' Positions inside a group box are relative to that box, so the same X=20, Y=15
                ' start is reused for every row.
                pntHdr.Y = 15
                grpBox2.Controls.Add(createLabel("lblCommandRowHeader" & arrIEC104CommandRows(rowIndex), arrIEC104CommandRows(rowIndex), 65, pntHdr))
                'Criando as colunas
                pntHdr.X = pntHdr.X + 66
                ' The name comes from the column text and row index, for example column text "C"
                ' on row 2 gives "numUpDwnCommandCRow2".
                grpBox2.Controls.Add(createRowNumericUpDown("numUpDwnCommand" & arrIEC104CommandCols(0) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                pntHdr.X = pntHdr.X + 66
                grpBox2.Controls.Add(createRowNumericUpDown("numUpDwnCommand" & arrIEC104CommandCols(1) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                pntHdr.X = pntHdr.X + 66
                ' A fresh list is given to each combo. Combos bound to one shared list instance
                ' would share the selected item through the form's binding context. With the new
                ' list, each row selects on its own, starting at the first item, "Disable".
                grpBox2.Controls.Add(createRowComboBox("cmbBxCommand" & arrIEC104CommandCols(2) & "Row" & rowIndex.ToString(), New List(Of String) From {"Disable", "Enable"}, pntHdr))

            Next
        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC104CommandControls() : ---> " & vbNewLine & "Register: " & MBVariable.MBRegisterDataVar & vbNewLine & ex.Message, MsgBoxStyle.Critical, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns an unparented group box. The caller must add it to a container for it to show.
    ''' </summary>
    Private Function createGroupBox(ByVal name As String, ByVal width As Integer, ByVal height As Integer, ByVal point As Point) As System.Windows.Forms.GroupBox
        Dim grp = New System.Windows.Forms.GroupBox
        grp.Name = name
        grp.Width = width
        grp.Height = height
        grp.Location = point
        Return grp
    End Function
    Private Function createLabel(ByVal name As String, ByVal text As String, ByVal width As Integer, ByVal point As Point) As System.Windows.Forms.Label
        Dim lbl = New System.Windows.Forms.Label
        lbl.Name = name
        lbl.Text = text
        ' Bold variant built from the shared Control.DefaultFont, so every header and row label
        ' uses the same face and size.
        lbl.Font = New Drawing.Font(System.Windows.Forms.Control.DefaultFont, FontStyle.Bold)
        lbl.Width = width
        lbl.Location = point
        Return lbl
    End Function
    ''' <summary>
    ''' Width is fixed at 60, which fits inside the 65 or 90 pixel column slots used by the
    ''' builders. The default Value of 0 already lies within the 0 to 255 range the callers pass.
    ''' </summary>
    Private Function createRowNumericUpDown(ByVal name As String, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal point As Point) As System.Windows.Forms.NumericUpDown
        Dim numb = New System.Windows.Forms.NumericUpDown
        numb.Name = name
        numb.Width = 60
        numb.Minimum = minVal
        numb.Maximum = maxVal
        numb.Location = point
        Return numb
    End Function
    ''' <summary>
    ''' Items come from DataSource binding rather than the Items collection, so the passed list is
    ''' what the combo displays.
    ''' </summary>
    Private Function createRowComboBox(ByVal name As String, ByVal collection As List(Of String), ByVal point As Point) As System.Windows.Forms.ComboBox
        Dim combobox = New System.Windows.Forms.ComboBox
        combobox.Name = name
        combobox.Width = 60
        combobox.DataSource = collection
        combobox.Location = point
        Return combobox
    End Function

    ''' <summary>
    ''' Builds the protection page and then the command page. The two work on separate tab pages and
    ''' share no positions.
    ''' </summary>
    Private Sub createIEC103Controls()
        createIEC103ProtectionControls()
        createIEC103CommandControls()
    End Sub


    ''' <summary>
    ''' Lays out the IEC103 protection page with four columns per row: two spinners and two
    ''' Disable/Enable combos. Row text comes from arrIEC104ProtectionRows. Which rows appear
    ''' depends on the index range, MBVariable.IEC104ProtectionRowsEnableDisableTable and the input
    ''' and output counts. Only the rows that are shown advance Y, so skipped rows leave no gaps.
    ''' </summary>
    Private Sub createIEC103ProtectionControls()
        Try
            ' Runs before any layout, since the row filter below reads MBVariable.inputCount and
            ' MBVariable.outputCount.
            ReadInputOutputCount()
            Dim pntHdr As New Point
            Dim pntRow As New Point
            pntRow.X = 20
            pntRow.Y = 15
            pntHdr.X = 85
            pntHdr.Y = 15

            Dim grpBoxProtection103Hdr As System.Windows.Forms.GroupBox
            grpBoxProtection103Hdr = createGroupBox("grpBoxProtection103Header", 400, 40, pntRow)
            Me.TabPg_Protection103.Controls.Add(grpBoxProtection103Hdr)

            'Creating the columns
            For colIndex = 0 To arrIEC103ProtectionCols.Length - 1
                Dim lblHdr As System.Windows.Forms.Label
                lblHdr = createLabel("lblProtection103Header" & arrIEC103ProtectionCols(colIndex), arrIEC103ProtectionCols(colIndex), 65, pntHdr)
                grpBoxProtection103Hdr.Controls.Add(lblHdr)
                pntHdr.X = pntHdr.X + 66
            Next
            ' One variable is reused for every row. Each box is already added to the tab page
            ' before the variable is reassigned, so earlier rows stay.
            Dim grpBoxProtection103 As System.Windows.Forms.GroupBox
            'Criando as linhas
            For rowIndex = 0 To arrIEC104ProtectionRows.Length - 1
                ' Rows 0 to 31 also need an index below inputCount. For example, with inputCount 8
                ' only rows 0 to 7 are candidates and 8 to 31 never show. VB's And evaluates both
                ' sides, which does no harm here.
                If (rowIndex <= 31) And (rowIndex < MBVariable.inputCount) Then
                    ' Character rowIndex of the table string decides the row, and "1" shows it.
                    ' The string must be at least rowIndex+1 long, or Substring throws and the
                    ' rest of the page is not built.
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(rowIndex, 1) = "1" Then
                        pntRow.Y = pntRow.Y + 40
                        'Criando os grupboxes de cada linha
                        grpBoxProtection103 = createGroupBox("grpBoxProtection103Row" & rowIndex.ToString(), 400, 40, pntRow)

                        Me.TabPg_Protection103.Controls.Add(grpBoxProtection103)
                        'Criando header das linhas
                        pntHdr.X = 20
                        pntHdr.Y = 15
                        grpBoxProtection103.Controls.Add(createLabel("lblProtection103RowHeader" & arrIEC104ProtectionRows(rowIndex), arrIEC104ProtectionRows(rowIndex), 65, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        ' Spinners land at x=86 and 152 and the combos at 218 and 284. The last
                        ' combo ends at 344, inside the 400-wide box. arrIEC103ProtectionCols
                        ' needs at least four entries.
                        grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(0) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(1) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(2) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))
                        'Cause Event Enable/Disable 
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(3) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))
                    End If
                ElseIf (rowIndex > 31) And (rowIndex <= 127) Then

                    ' Rows 32 to 127 depend only on their character in the table string, with no
                    ' count check.
                    If MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(rowIndex, 1) = "1" Then
                        pntRow.Y = pntRow.Y + 40
                        'Criando os grupboxes de cada linha
                        grpBoxProtection103 = createGroupBox("grpBoxProtection103Row" & rowIndex.ToString(), 400, 40, pntRow)

                        Me.TabPg_Protection103.Controls.Add(grpBoxProtection103)
                        'Criando header das linhas
                        pntHdr.X = 20
                        pntHdr.Y = 15
                        grpBoxProtection103.Controls.Add(createLabel("lblProtection103RowHeader" & arrIEC104ProtectionRows(rowIndex), arrIEC104ProtectionRows(rowIndex), 65, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(0) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(1) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(2) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))
                        'Cause Event Enable/Disable 
                        pntHdr.X = pntHdr.X + 66
                        grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(3) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))
                    End If
                ElseIf (rowIndex > 127) And ((rowIndex Mod 127) <= MBVariable.outputCount) Then

                    pntRow.Y = pntRow.Y + 40
                    'Criando os grupboxes de cada linha
                    grpBoxProtection103 = createGroupBox("grpBoxProtection103Row" & rowIndex.ToString(), 400, 40, pntRow)

                    Me.TabPg_Protection103.Controls.Add(grpBoxProtection103)
                    'Criando header das linhas
                    pntHdr.X = 20
                    pntHdr.Y = 15
                    grpBoxProtection103.Controls.Add(createLabel("lblProtection103RowHeader" & arrIEC104ProtectionRows(rowIndex), arrIEC104ProtectionRows(rowIndex), 65, pntHdr))
                    pntHdr.X = pntHdr.X + 66
                    grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(0) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                    pntHdr.X = pntHdr.X + 66
                    grpBoxProtection103.Controls.Add(createRowNumericUpDown("numUpDwnProtection103" & arrIEC103ProtectionCols(1) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                    pntHdr.X = pntHdr.X + 66
                    grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(2) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))
                    'Cause Event Enable/Disable 
                    pntHdr.X = pntHdr.X + 66
                    grpBoxProtection103.Controls.Add(createRowComboBox("cmbBxProtection103" & arrIEC103ProtectionCols(3) & "Row" & rowIndex.ToString, New List(Of String) From {"Disable", "Enable"}, pntHdr))

                End If
            Next
        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC103ProtectionControls() : ---> " & vbNewLine & "Register: " & MBVariable.MBRegisterDataVar & vbNewLine & ex.Message, MsgBoxStyle.Critical, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the IEC103 command page with wider 90 pixel columns on a 91 step. Header labels
    ''' start at x=110. Each row has its label at x=20 and spinners at x=111 and 202, ending at 262.
    ''' There is no combo column, so arrIEC103CommandCols needs at least two entries.
    ''' </summary>
    Private Sub createIEC103CommandControls()
        Try
            Dim pntHdr As New Point
            Dim pntRow As New Point
            pntRow.X = 20
            pntRow.Y = 15
            pntHdr.X = 110
            pntHdr.Y = 15

            Dim grpBox(1) As System.Windows.Forms.GroupBox
            grpBox(0) = createGroupBox("grpBoxCommand103Header", 400, 40, pntRow)
            Me.TabPg_Command103.Controls.Add(grpBox(0))

            'Criando as colunas
            For colIndex = 0 To arrIEC103CommandCols.Length - 1
                'Criando labels do cabeçalho
                Dim lblHdr As System.Windows.Forms.Label
                ' Header labels here are 90 wide to match the wider row slots, unlike the 65 used
                ' on the other pages.
                lblHdr = createLabel("lblCommand103Header" & arrIEC103CommandCols(colIndex), arrIEC103CommandCols(colIndex), 90, pntHdr)
                grpBox(0).Controls.Add(lblHdr)
                pntHdr.X = pntHdr.X + 91
            Next

            'Criando as linhas
            For rowIndex = 0 To arrIEC103CommandRows.Length - 1
                pntRow.Y = pntRow.Y + 40
                Dim grpBox2 As System.Windows.Forms.GroupBox
                grpBox2 = createGroupBox("grpBoxCommand103Row" & rowIndex.ToString(), 400, 40, pntRow)
                Me.TabPg_Command103.Controls.Add(grpBox2)

                'Criando header das linhas
                pntHdr.X = 20
                pntHdr.Y = 15
                grpBox2.Controls.Add(createLabel("lblCommand103RowHeader" & arrIEC103CommandRows(rowIndex), arrIEC103CommandRows(rowIndex), 90, pntHdr))
                'Criando as colunas
                pntHdr.X = pntHdr.X + 91
                grpBox2.Controls.Add(createRowNumericUpDown("numUpDwnCommand103" & arrIEC103CommandCols(0) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))
                pntHdr.X = pntHdr.X + 91
                grpBox2.Controls.Add(createRowNumericUpDown("numUpDwnCommand103" & arrIEC103CommandCols(1) & "Row" & rowIndex.ToString(), 0, 255, pntHdr))

            Next
        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC103CommandControls() : ---> " & vbNewLine & "Register: " & MBVariable.MBRegisterDataVar & vbNewLine & ex.Message, MsgBoxStyle.Critical, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The spinner pushes its value to the track bar only while AllEvntEnb is True. Both controls
    ''' must allow the same range, since assigning an out-of-range TrackBar.Value throws. The
    ''' Decimal spinner value is converted to Integer on assignment.
    ''' </summary>
    Private Sub NumUpDwn_IEC103_CA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC103_CA.ValueChanged
        If AllEvntEnb Then TrckBr_IEC103_CA.Value = NumUpDwn_IEC103_CA.Value
    End Sub
    ''' <summary>
    ''' Scroll fires only for user moves of the track bar. Setting the spinner here raises its
    ''' ValueChanged, which writes the same value back to the track bar and does not raise Scroll
    ''' again, so the pair cannot loop.
    ''' </summary>
    Private Sub TrckBr_IEC103_CA_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC103_CA.Scroll
        NumUpDwn_IEC103_CA.Value = TrckBr_IEC103_CA.Value
    End Sub
    ''' <summary>
    ''' Same pairing as CA: the spinner feeds the PER track bar only when AllEvntEnb is True.
    ''' </summary>
    Private Sub NumUpDwn_IEC103_PER_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC103_PER.ValueChanged
        If AllEvntEnb Then TrckBr_IEC103_PER.Value = NumUpDwn_IEC103_PER.Value
    End Sub
    ''' <summary>
    ''' User scrolling always updates the PER spinner, regardless of AllEvntEnb.
    ''' </summary>
    Private Sub TrckBr_IEC103_PER_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC103_PER.Scroll
        NumUpDwn_IEC103_PER.Value = TrckBr_IEC103_PER.Value
    End Sub
    ''' <summary>
    ''' Same pairing for FUN, with the same requirement that both ranges match.
    ''' </summary>
    Private Sub NumUpDwn_IEC103_FUN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC103_FUN.ValueChanged
        If AllEvntEnb Then TrckBr_IEC103_FUN.Value = NumUpDwn_IEC103_FUN.Value
    End Sub
    ''' <summary>
    ''' User scrolling always updates the FUN spinner.
    ''' </summary>
    Private Sub TrckBr_IEC103_FUN_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC103_FUN.Scroll
        NumUpDwn_IEC103_FUN.Value = TrckBr_IEC103_FUN.Value
    End Sub
    ''' <summary>
    ''' Same pairing for INF, gated by AllEvntEnb.
    ''' </summary>
    Private Sub NumUpDwn_IEC103_INF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC103_INF.ValueChanged
        If AllEvntEnb Then TrckBr_IEC103_INF.Value = NumUpDwn_IEC103_INF.Value
    End Sub
    ''' <summary>
    ''' User scrolling always updates the INF spinner.
    ''' </summary>
    Private Sub TrckBr_IEC103_INF_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC103_INF.Scroll
        NumUpDwn_IEC103_INF.Value = TrckBr_IEC103_INF.Value
    End Sub

#End Region

#Region "GLOBAL MAIN Sub-Routines"
    ''' <summary>
    ''' A value type holding one event record: a time, event and argument bytes, state byte arrays
    ''' and 16-bit readings, signed where a value can be negative. Copying it copies the scalar
    ''' fields, but the arrays stay shared references.
    ''' </summary>
    Private Structure EventLog
        Public RecordTime As UInt32
        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public Led() As Byte
        Public Matrix() As Byte
        Public Out_Flgs() As Byte
        Public Protect_Flgs() As Byte
        Public AlarmBits As UInt32   ' 32 alarm bits
        Public alarm_bits() As Byte
        Public R_VR As UInt16
        Public R_VS As UInt16
        Public R_VT As UInt16
        Public R_IR As UInt16
        Public R_IS As UInt16
        Public R_IT As UInt16
        Public R_IN As UInt16
        Public R_INs As UInt16
        Public R_IRs As UInt16
        Public R_ISs As UInt16
        Public R_ITs As UInt16
        Public R_V2 As UInt16
        Public R_I2 As UInt16
        Public R_T32Q As Int16
        Public R_V1 As UInt16
        Public R_I1 As UInt16
        Public R_URS As UInt16
        Public R_UST As UInt16
        Public R_UTR As UInt16
        Public R_PR As Int16
        Public R_PS As Int16
        Public R_PT As Int16
        Public R_TOTP As Int16
        Public R_QR As Int16
        Public R_QS As Int16
        Public R_QT As Int16
        Public R_TOTQ As Int16
        Public R_SR As Int16
        Public R_SS As Int16
        Public R_ST As Int16
        Public R_TOTS As Int16
        Public R_COSR As Int16
        Public R_COSS As Int16
        Public R_COST As Int16
        Public R_COS As Int16
        Public R_FRQ As UInt16
        Public Arq2 As Byte
        Public R_Reserved() As Byte
        Public R_CRC As Byte
        ''' <summary>
        ''' The arrays are allocated only through this constructor. A default-initialized EventLog
        ''' leaves them Nothing. The sizes are upper bounds, so InputStates gets 4 bytes, Matrix 16,
        ''' Out_Flgs 8 and R_Reserved 3.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim InputStates(3)
            ReDim OutStates(3)
            ReDim alarm_bits(3)
            ReDim R_Reserved(2)
            ReDim Led(3)
            ReDim Matrix(15)
            ReDim Out_Flgs(7)
            ReDim Protect_Flgs(3)
        End Sub
    End Structure
    ''' <summary>
    ''' A reference type, so every holder of one instance sees the same RunCount and flags.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class
    ''' <summary>
    ''' No explicit values, so the members number 0 to 3 in declaration order.
    ''' </summary>
    Private Enum EventLeds
        Input
        Output
        Led
        Alarm
    End Enum
    ''' <summary>
    ''' A reference type of 32-bit unsigned energy, hour, demand and min/max counters.
    ''' </summary>
    Private Class Counters
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public CB_Counter As UInt32
        Public Hours_Mains As UInt32
        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32
        Public Hours_Fan As UInt32
        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32
        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32
        Public Reset_CB_Service_Cnt As UInt32
        Public CB_Service_Alarm As UInt32
        Public InputCounters() As UInt32
        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32
        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32
        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32
        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32
        Public Min_Frq As UInt32
        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32
        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32
        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32
        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32
        Public Max_Frq As UInt32
        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32
        ''' <summary>
        ''' InputCounters gets two elements (indices 0 and 1). Writing to a higher index throws.
        ''' </summary>
        Public Sub New()
            Me.InputCounters = New UInt32(1) {}
        End Sub
    End Class
    ''' <summary>
    ''' A value type of computed readings. Per-phase P_R, P_S and P_T are signed Int32, while
    ''' MainTotalP and the Q and S fields are unsigned.
    ''' </summary>
    Private Structure Calculations
        Public V_R_rms As UInt32
        Public V_S_rms As UInt32
        Public V_T_rms As UInt32
        Public V_RS_rms As UInt32
        Public V_ST_rms As UInt32
        Public V_TR_rms As UInt32
        Public I_R_rms As UInt32
        Public I_S_rms As UInt32
        Public I_T_rms As UInt32
        Public I_NM_rms As UInt32
        Public P_R As Int32
        Public P_S As Int32
        Public P_T As Int32
        Public MainTotalP As UInt32
        Public Q_R As UInt32
        Public Q_S As UInt32
        Public Q_T As UInt32
        Public MainTotalQ As UInt32
        Public S_R As UInt32
        Public S_S As UInt32
        Public S_T As UInt32
        Public MainTotalS As UInt32
        Public CosR As Int16
        Public CosS As Int16
        Public CosT As Int16
        Public MainTotalCos As Int16
        Public MainFreq As UInt16
        Public Is_R_rms As UInt32
        Public Is_S_rms As UInt32
        Public Is_T_rms As UInt32
        Public Is_NM_rms As UInt32
        Public T_32 As UInt32
        Public ZSQ_I As UInt32
        Public ZSQ_V As UInt32
        Public PSQ_I As UInt32
        Public PSQ_V As UInt32
        Public NSQ_I As UInt32
        Public NSQ_V As UInt32
    End Structure
    ''' <summary>
    ''' No explicit values, so ReadAvaible is 0 and AllDisable is 5.
    ''' </summary>
    Private Enum ReadWriteButtonsState
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum
    ''' <summary>
    ''' The values are explicit: B-A and C-B are both 896, and D-C is 3968, so the members are not
    ''' evenly spaced.
    ''' </summary>
    Private Enum ParamGroup
        A = 0
        B = 896
        C = 1792
        D = 5760
    End Enum
    ''' <summary>
    ''' The values are explicit and start at 1. No member has value 5.
    ''' </summary>
    Private Enum Jobs
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
    End Enum

#End Region

End Class
End Namespace
