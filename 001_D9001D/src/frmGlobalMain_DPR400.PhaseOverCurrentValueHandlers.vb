' Loads a parameter record from a binary file into shared MBVariable fields and a caller-supplied
' word buffer. The record is accepted only when a trailing 32-bit sum of its 16-bit words matches;
' otherwise a shared type-info array is cleared and the user is warned. The other members serve
' the main form: walking its fixed control nesting to enable a named button, finding a control's
' grandparent group box, switching tab pages from tree-view selections, and keeping each
' NumericUpDown and its TrackBar in step. Each pair holds the same setting twice: the track bar as
' an integer scaled by 100 or 1000 (or 1 for the 252 and 253 pairs), the up-down as the decimal
' value. A programmatic TrackBar.Value change raises no Scroll event, so the mirrored handlers do
' not loop.
Imports System.IO
Imports System.IO.Ports
Imports DT_Logo

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    '
    ' to load single parameter from bin file which Initially saved by acsIDE screen
    '
    Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' Expects, in the order BinaryReader reads them (little-endian): three 16-bit device
        ' words, three 16-bit counts, four 32-bit enable words, DataBuf.Length 16-bit data words
        ' and a final 32-bit checksum. It returns True only when that checksum matches. The result
        ' is set through the function name, so each path below assigns it.
        PrmtrsLoadToPrm = False

        ' Declared outside the Try so the Catch block can still close the stream when a later read
        ' throws.
        Dim fs As FileStream = Nothing
        Try

            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)

            Dim sr As BinaryReader = New BinaryReader(fs)

            ' Inferred as Integer; only the 16-bit words are added to it, so the four 32-bit
            ' enable words are not covered by the checksum.
            Dim checksum = 0
            Dim data16 As UInt16 = 0

            ' The guard compares the byte length with the element count plus 4, while the full
            ' record needs 28 + 2 × DataBuf.Length + 4 bytes. For a 100-word buffer that is 232
            ' bytes against a guard of 104. A file length between the two makes a read throw
            ' EndOfStreamException, which the Catch handles.
            If fs.Length >= DataBuf.Length + 4 Then

                ' The first three words go into MBVariable.DevTypInfo indices 0 to 2, so that
                ' array must hold at least three entries.
                For i = 0 To 2
                    data16 = sr.ReadUInt16()
                    checksum += data16
                    MBVariable.DevTypInfo(i) = data16
                Next

                ' The counts are stored straight into the shared fields before the checksum is
                ' known, so a file that later fails the check still leaves them changed.
                MBVariable.inputCount = sr.ReadUInt16()
                checksum += MBVariable.inputCount
                MBVariable.outputCount = sr.ReadUInt16()
                checksum += MBVariable.outputCount
                MBVariable.ledCount = sr.ReadUInt16()
                checksum += MBVariable.ledCount

                Dim String32bitRawData As String = ""
                Dim String32bitPreProcessingData As String = ""
                ' Cleared before the loop because the four 32-character strings are appended to
                ' it, giving 128 characters in total.
                MBVariable.IEC104ProtectionRowsEnableDisableTable = ""

                Dim chArray() As Char
                ' Character k of the resulting table is bit (k Mod 32) of enable word k \ 32, and
                ' reads '1' when that bit is set.
                For i As Byte = 0 To 3
                    MBVariable.Uint32ArrMatrixEnableDisableTable(i) = sr.ReadUInt32
                    ' CLng keeps values at or above &H80000000 non-negative, so the base-2 text
                    ' has at most 32 digits. PadLeft then fills it to exactly 32, e.g. 5 becomes
                    ' 29 zeros followed by 101.
                    String32bitRawData = Convert.ToString(CLng(MBVariable.Uint32ArrMatrixEnableDisableTable(i)), 2).PadLeft(32, "0"c)
                    chArray = String32bitRawData.ToCharArray
                    ' Reversing puts bit 0 first, so 5 ends up as 101 followed by 29 zeros, and
                    ' characters 0 and 2 read '1'.
                    Array.Reverse(chArray)
                    String32bitPreProcessingData = New String(chArray)
                    MBVariable.IEC104ProtectionRowsEnableDisableTable += String32bitPreProcessingData

                Next

                ' Fills DataBuf in file order. Its preset length alone decides how many words are
                ' read, and an empty buffer reads none.
                For i As Integer = 0 To DataBuf.Length - 1
                    data16 = sr.ReadUInt16()
                    checksum += data16
                    DataBuf(i) = data16
                Next
                ' The stored value must equal the plain sum of the six header words and all data
                ' words; &HFFFFFFFF is the Integer -1, so the And keeps every bit. For header 1,
                ' 2, 3, counts 4, 5, 6 and data 10, 20 the sum is 51, so the file must end with
                ' the 32-bit value 51.
                If sr.ReadUInt32() = CType(checksum And CInt(&HFFFFFFFF), UInt32) Then
                    PrmtrsLoadToPrm = True
                Else
                    PrmtrsLoadToPrm = False
                    ' On a mismatch, DataBuf, DevTypInfo, the counts and the enable table already
                    ' hold the file's values; only PrmTypInfo is cleared here.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ' Nothing has been read on this path, so the shared fields keep their earlier
                ' values while PrmTypInfo is cleared.
                PrmtrsLoadToPrm = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            ' Closing the reader also closes the underlying stream, and a second Close on a
            ' FileStream does nothing.
            sr.Close()
            fs.Close()

        Catch ex As Exception
            ' Any open or read failure lands here, including a file too short for the reads. The
            ' message shows the exception text, DevTypInfo is cleared rather than PrmTypInfo, and
            ' False is returned.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the shared AboutFrm instance modally, blocking the main form until it is closed.
        Call AboutFrm.ShowDialog()
    End Sub

    '
    ' find components and enable or disable
    '
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        ' Searches exactly four levels: Pnl_Main, then a TabControl by name, a TabPage by
        ' TabIndex, and a GroupBox by name. It sets Enabled on every direct Button child with the
        ' given name. If no path matches, nothing changes, and any exception is swallowed.
        Const strMtdName As String = "frmGlobalMain_OG0201/FindCompSetEnable()"
        Try
            For Each cntrl0 As Control In Pnl_Main.Controls
                ' And does not short-circuit, so Name is read for every control on the panel,
                ' which any Control supports.
                If TypeOf (cntrl0) Is TabControl And cntrl0.Name = strTabCntrlName Then
                    For Each cntrl1 As Control In cntrl0.Controls
                        ' TabIndex is the tab-order value, not the page's position in TabPages, so
                        ' the caller must pass the order value set on the page.
                        If TypeOf (cntrl1) Is TabPage And cntrl1.TabIndex = strTabPageIndex Then
                            For Each cntrl2 As Control In cntrl1.Controls
                                If TypeOf (cntrl2) Is GroupBox And cntrl2.Name = strGrpBxName Then
                                    For Each cntrl3 As Control In cntrl2.Controls
                                        ' Only Buttons directly inside the group box are reached;
                                        ' buttons nested in further containers are not found.
                                        If TypeOf (cntrl3) Is Button And cntrl3.Name = strComponentName Then
                                            cntrl3.Enabled = boolComponentEnable
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' The constant False keeps this message from ever showing, so failures here are
            ' silent; the other handlers in this file use the same pattern.
            If False Then
                MessageBox.Show(strMtdName + " -->" + Chr(13) + Chr(10) + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows one message box per control in the sender's grandparent group box, then one with the
    ''' sender's SelectedIndex and its parent's name.
    ''' </summary>
    Private Sub UpdateCntrlEnableOrNot(ByVal sender As Object, ByVal e As System.EventArgs)
        Const strMtdName As String = "frmGlobalMain_OG0201/UpdateCntrlEnableOrNot()"

        Try
            ' sender is an Object passed to a Control parameter through late conversion; a sender
            ' that is not a Control throws and ends in the silent Catch.
            Dim grpbx As GroupBox = ReturnParentGrpBx(sender)
            If Not grpbx Is Nothing Then
                For Each art As Control In grpbx.Controls
                    MessageBox.Show(art.Name, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Next
            Else
                MessageBox.Show("Return Nothing")
            End If


            ' SelectedIndex is resolved late-bound at run time, so a sender without that member,
            ' such as a TextBox, throws MissingMemberException into the silent Catch.
            If Not sender.Parent Is Nothing Then
                MessageBox.Show("yeah, ,got it" + Chr(13) + Chr(10) + sender.SelectedIndex.ToString() + Chr(13) + Chr(10) + sender.Parent.Name.ToString())
            End If


        Catch ex As Exception
            If False Then
                MessageBox.Show(strMtdName + Chr(13) + Chr(10) + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    '
    ' get parent groupbox according to providing 
    ' sender in argument
    '
    Private Function ReturnParentGrpBx(ByVal argControl As Control) As GroupBox
        ' Returns the control's parent's parent when it is a GroupBox. It returns Nothing when
        ' either parent is missing or the grandparent is another type. For example, a ComboBox on
        ' a Panel inside a GroupBox yields that GroupBox.
        Dim RetGrpBx As GroupBox = Nothing
        Const strMtdName As String = "frmGlobalMain_OG0201/ReturnParentGrpBx()"
        Try
            ' Reading Parent.Parent throws NullReferenceException when the control has no parent,
            ' and assigning a grandparent that is not a GroupBox throws InvalidCastException; both
            ' reach the Catch.
            If Not argControl.Parent.Parent Is Nothing Then
                RetGrpBx = argControl.Parent.Parent
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show(strMtdName + Chr(13) + Chr(10) + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        End Try
        Return RetGrpBx
    End Function

    ''' <summary>
    ''' Switches Tab_ProtFunc to the page whose Text equals the selected node's text.
    ''' </summary>
    Private Sub TrVw_ProFunc_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_ProFunc.AfterSelect
        Const strMtdName As String = "frmGlobalMain_OG0201/TrVw_ProFunc_AfterSelect()"
        Try
            ' Root nodes, whose Parent is Nothing, are ignored, so only child nodes change the
            ' page. With no selected node the check throws, and the Catch swallows it.
            If Not TrVw_ProFunc.SelectedNode.Parent Is Nothing Then
                For Each trpag As TabPage In Tab_ProtFunc.TabPages
                    ' The loop does not stop at a match, so if two pages share a caption the last
                    ' one is selected. Matching is exact and case-sensitive.
                    If TrVw_ProFunc.SelectedNode.Text = trpag.Text Then Tab_ProtFunc.SelectedTab = trpag
                Next
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show(strMtdName + Chr(13) + Chr(10) + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same node-to-page matching to TrVw_IEC104 and Tab_IEC104, with root nodes
    ''' ignored as well.
    ''' </summary>
    Private Sub TrVw_IEC104_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_IEC104.AfterSelect
        Const strMtdName As String = "frmGlobalMain_OG0201/TrVw_IEC104_AfterSelect()"

        Try
            If Not TrVw_IEC104.SelectedNode.Parent Is Nothing Then
                For Each trpag As TabPage In Tab_IEC104.TabPages
                    If TrVw_IEC104.SelectedNode.Text = trpag.Text Then Tab_IEC104.SelectedTab = trpag
                Next
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show(strMtdName + Chr(13) + Chr(10) + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The up-down holds the decimal setting and the track bar holds that value times 100, e.g.
    ''' 1.25 becomes 125. A product with a leftover fraction is rounded to the even integer on
    ''' conversion. A product outside the track bar's Minimum to Maximum throws
    ''' ArgumentOutOfRangeException, since nothing here catches it.
    ''' </summary>
    Private Sub NumUpDwn_PhO_CurrIN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_PhO_CurrIN.ValueChanged
        TrckBr_PhO_CurrIN.Value = NumUpDwn_PhO_CurrIN.Value * 100
    End Sub

    ''' <summary>
    ''' CDec makes the division Decimal, so 125 gives exactly 1.25 rather than a Double. The result
    ''' must lie within the up-down's range. Setting Value raises ValueChanged, which writes 125
    ''' back to the track bar without raising Scroll.
    ''' </summary>
    Private Sub TrckBr_PhO_CurrIN_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_PhO_CurrIN.Scroll
        NumUpDwn_PhO_CurrIN.Value = CDec(TrckBr_PhO_CurrIN.Value) / 100
    End Sub

    ''' <summary>
    ''' Same ×100 pairing for NumericUpDown1 and TrackBar1, e.g. 0.5 maps to 50.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        TrackBar1.Value = NumericUpDown1.Value * 100
    End Sub
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        NumericUpDown1.Value = CDec(TrackBar1.Value) / 100
    End Sub


    ''' <summary>
    ''' This pair uses a factor of 1000, e.g. 0.125 maps to 125, so the track bar range must cover
    ''' the up-down range times 1000. A fourth decimal in the up-down value is rounded away on
    ''' conversion.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        TrackBar2.Value = NumericUpDown2.Value * 1000
    End Sub
    ''' <summary>
    ''' Dividing by 1000 as Decimal, a position of 2500 becomes exactly 2.5.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        NumericUpDown2.Value = CDec(TrackBar2.Value) / 1000
    End Sub


    ''' <summary>
    ''' Factor 100 again; only the 2, 11, 24, 33 and 51 pairs in this file use 1000.
    ''' </summary>
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        TrackBar3.Value = NumericUpDown3.Value * 100
    End Sub
    Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        NumericUpDown3.Value = CDec(TrackBar3.Value) / 100
    End Sub

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        TrackBar4.Value = NumericUpDown4.Value * 100
    End Sub
    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        NumericUpDown4.Value = CDec(TrackBar4.Value) / 100
    End Sub


    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged
        TrackBar5.Value = NumericUpDown5.Value * 100
    End Sub
    Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
        NumericUpDown5.Value = CDec(TrackBar5.Value) / 100
    End Sub


    Private Sub NumericUpDown6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged
        TrackBar6.Value = NumericUpDown6.Value * 100
    End Sub
    Private Sub TrackBar6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar6.Scroll
        NumericUpDown6.Value = CDec(TrackBar6.Value) / 100
    End Sub


    ''' <summary>
    ''' Pair 13 at ×100: 3.07 on the up-down places the track bar at 307.
    ''' </summary>
    Private Sub NumericUpDown13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown13.ValueChanged
        TrackBar13.Value = NumericUpDown13.Value * 100
    End Sub
    Private Sub TrackBar13_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar13.Scroll
        NumericUpDown13.Value = CDec(TrackBar13.Value) / 100
    End Sub


    Private Sub NumericUpDown12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown12.ValueChanged
        TrackBar12.Value = NumericUpDown12.Value * 100
    End Sub
    Private Sub TrackBar12_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar12.Scroll
        NumericUpDown12.Value = CDec(TrackBar12.Value) / 100
    End Sub


    ''' <summary>
    ''' ×1000 pair: 1.5 on the up-down places the track bar at 1500.
    ''' </summary>
    Private Sub NumericUpDown11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown11.ValueChanged
        TrackBar11.Value = NumericUpDown11.Value * 1000
    End Sub
    Private Sub TrackBar11_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar11.Scroll
        NumericUpDown11.Value = CDec(TrackBar11.Value) / 1000
    End Sub


    Private Sub NumericUpDown10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown10.ValueChanged
        TrackBar10.Value = NumericUpDown10.Value * 100
    End Sub
    Private Sub TrackBar10_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar10.Scroll
        NumericUpDown10.Value = CDec(TrackBar10.Value) / 100
    End Sub


    Private Sub NumericUpDown9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown9.ValueChanged
        TrackBar9.Value = NumericUpDown9.Value * 100
    End Sub
    Private Sub TrackBar9_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar9.Scroll
        NumericUpDown9.Value = CDec(TrackBar9.Value) / 100
    End Sub


    Private Sub NumericUpDown8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown8.ValueChanged
        TrackBar8.Value = NumericUpDown8.Value * 100
    End Sub
    Private Sub TrackBar8_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar8.Scroll
        NumericUpDown8.Value = CDec(TrackBar8.Value) / 100
    End Sub


    Private Sub NumericUpDown7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown7.ValueChanged
        TrackBar7.Value = NumericUpDown7.Value * 100
    End Sub
    Private Sub TrackBar7_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar7.Scroll
        NumericUpDown7.Value = CDec(TrackBar7.Value) / 100
    End Sub


    ''' <summary>
    ''' ×100 pair: a track bar position of 480 shows as 4.80 on the up-down.
    ''' </summary>
    Private Sub NumericUpDown15_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown15.ValueChanged
        TrackBar15.Value = NumericUpDown15.Value * 100
    End Sub
    Private Sub TrackBar15_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar15.Scroll
        NumericUpDown15.Value = CDec(TrackBar15.Value) / 100
    End Sub


    Private Sub NumericUpDown14_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown14.ValueChanged
        TrackBar14.Value = NumericUpDown14.Value * 100
    End Sub
    Private Sub TrackBar14_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar14.Scroll
        NumericUpDown14.Value = CDec(TrackBar14.Value) / 100
    End Sub


    Private Sub NumericUpDown17_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown17.ValueChanged
        TrackBar17.Value = NumericUpDown17.Value * 100
    End Sub
    Private Sub TrackBar17_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar17.Scroll
        NumericUpDown17.Value = CDec(TrackBar17.Value) / 100
    End Sub


    Private Sub NumericUpDown16_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown16.ValueChanged
        TrackBar16.Value = NumericUpDown16.Value * 100
    End Sub
    Private Sub TrackBar16_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar16.Scroll
        NumericUpDown16.Value = CDec(TrackBar16.Value) / 100
    End Sub


    ''' <summary>
    ''' Unscaled pair: the track bar integer is copied directly, so a position of 40 shows as 40.
    ''' </summary>
    Private Sub TrackBar252_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar252.Scroll
        NumericUpDown252.Value = TrackBar252.Value
    End Sub

    ''' <summary>
    ''' Assigning the Decimal to the Integer Value rounds any fraction to the nearest even integer,
    ''' e.g. 2.5 gives 2.
    ''' </summary>
    Private Sub NumericUpDown252_ValueChanged(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown252.ValueChanged
        TrackBar252.Value = NumericUpDown252.Value
    End Sub

    Private Sub NumericUpDown35_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown35.ValueChanged
        TrackBar35.Value = NumericUpDown35.Value * 100
    End Sub
    Private Sub TrackBar35_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar35.Scroll
        NumericUpDown35.Value = CDec(TrackBar35.Value) / 100
    End Sub


    Private Sub NumericUpDown34_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown34.ValueChanged
        TrackBar34.Value = NumericUpDown34.Value * 100
    End Sub
    Private Sub TrackBar34_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar34.Scroll
        NumericUpDown34.Value = CDec(TrackBar34.Value) / 100
    End Sub


    ''' <summary>
    ''' ×1000 pair: 0.05 gives a track bar position of 50.
    ''' </summary>
    Private Sub NumericUpDown33_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown33.ValueChanged
        TrackBar33.Value = NumericUpDown33.Value * 1000
    End Sub
    Private Sub TrackBar33_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar33.Scroll
        NumericUpDown33.Value = CDec(TrackBar33.Value) / 1000
    End Sub


    Private Sub NumericUpDown32_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown32.ValueChanged
        TrackBar32.Value = NumericUpDown32.Value * 100
    End Sub
    Private Sub TrackBar32_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar32.Scroll
        NumericUpDown32.Value = CDec(TrackBar32.Value) / 100
    End Sub


    Private Sub NumericUpDown31_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown31.ValueChanged
        TrackBar31.Value = NumericUpDown31.Value * 100
    End Sub
    Private Sub TrackBar31_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar31.Scroll
        NumericUpDown31.Value = CDec(TrackBar31.Value) / 100
    End Sub


    Private Sub NumericUpDown30_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown30.ValueChanged
        TrackBar30.Value = NumericUpDown30.Value * 100
    End Sub
    Private Sub TrackBar30_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar30.Scroll
        NumericUpDown30.Value = CDec(TrackBar30.Value) / 100
    End Sub


    Private Sub NumericUpDown29_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown29.ValueChanged
        TrackBar29.Value = NumericUpDown29.Value * 100
    End Sub
    Private Sub TrackBar29_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar29.Scroll
        NumericUpDown29.Value = CDec(TrackBar29.Value) / 100
    End Sub


    Private Sub NumericUpDown26_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown26.ValueChanged
        TrackBar26.Value = NumericUpDown26.Value * 100
    End Sub
    Private Sub TrackBar26_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar26.Scroll
        NumericUpDown26.Value = CDec(TrackBar26.Value) / 100
    End Sub


    Private Sub NumericUpDown25_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown25.ValueChanged
        TrackBar25.Value = NumericUpDown25.Value * 100
    End Sub
    Private Sub TrackBar25_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar25.Scroll
        NumericUpDown25.Value = CDec(TrackBar25.Value) / 100
    End Sub


    ''' <summary>
    ''' ×1000 pair: 0.2 gives a track bar position of 200.
    ''' </summary>
    Private Sub NumericUpDown24_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown24.ValueChanged
        TrackBar24.Value = NumericUpDown24.Value * 1000
    End Sub
    Private Sub TrackBar24_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar24.Scroll
        NumericUpDown24.Value = CDec(TrackBar24.Value) / 1000
    End Sub


    Private Sub NumericUpDown23_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown23.ValueChanged
        TrackBar23.Value = NumericUpDown23.Value * 100
    End Sub
    Private Sub TrackBar23_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar23.Scroll
        NumericUpDown23.Value = CDec(TrackBar23.Value) / 100
    End Sub


    Private Sub NumericUpDown22_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown22.ValueChanged
        TrackBar22.Value = NumericUpDown22.Value * 100
    End Sub
    Private Sub TrackBar22_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar22.Scroll
        NumericUpDown22.Value = CDec(TrackBar22.Value) / 100
    End Sub


    Private Sub NumericUpDown21_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown21.ValueChanged
        TrackBar21.Value = NumericUpDown21.Value * 100
    End Sub
    Private Sub TrackBar21_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar21.Scroll
        NumericUpDown21.Value = CDec(TrackBar21.Value) / 100
    End Sub


    Private Sub NumericUpDown20_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown20.ValueChanged
        TrackBar20.Value = NumericUpDown20.Value * 100
    End Sub
    Private Sub TrackBar20_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar20.Scroll
        NumericUpDown20.Value = CDec(TrackBar20.Value) / 100
    End Sub


    ''' <summary>
    ''' Pair 28 at ×100: 12.34 gives 1234, and the reverse division returns 12.34 exactly.
    ''' </summary>
    Private Sub NumericUpDown28_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown28.ValueChanged
        TrackBar28.Value = NumericUpDown28.Value * 100
    End Sub
    Private Sub TrackBar28_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar28.Scroll
        NumericUpDown28.Value = CDec(TrackBar28.Value) / 100
    End Sub


    Private Sub NumericUpDown27_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown27.ValueChanged
        TrackBar27.Value = NumericUpDown27.Value * 100
    End Sub
    Private Sub TrackBar27_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar27.Scroll
        NumericUpDown27.Value = CDec(TrackBar27.Value) / 100
    End Sub


    Private Sub NumericUpDown19_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown19.ValueChanged
        TrackBar19.Value = NumericUpDown19.Value * 100
    End Sub
    Private Sub TrackBar19_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar19.Scroll
        NumericUpDown19.Value = CDec(TrackBar19.Value) / 100
    End Sub


    Private Sub NumericUpDown18_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown18.ValueChanged
        TrackBar18.Value = NumericUpDown18.Value * 100
    End Sub
    Private Sub TrackBar18_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar18.Scroll
        NumericUpDown18.Value = CDec(TrackBar18.Value) / 100
    End Sub


    ''' <summary>
    ''' Unscaled like the 252 pair: the track bar position is copied straight to the up-down, which
    ''' must accept it within its range.
    ''' </summary>
    Private Sub TrackBar253_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar253.Scroll
        NumericUpDown253.Value = TrackBar253.Value
    End Sub

    ''' <summary>
    ''' Any fractional up-down value is rounded to the even integer when stored in the track bar.
    ''' </summary>
    Private Sub NumericUpDown253_ValueChanged(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown253.ValueChanged
        TrackBar253.Value = NumericUpDown253.Value
    End Sub


    Private Sub NumericUpDown53_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown53.ValueChanged
        TrackBar53.Value = NumericUpDown53.Value * 100
    End Sub
    Private Sub TrackBar53_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar53.Scroll
        NumericUpDown53.Value = CDec(TrackBar53.Value) / 100
    End Sub


    Private Sub NumericUpDown52_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown52.ValueChanged
        TrackBar52.Value = NumericUpDown52.Value * 100
    End Sub
    Private Sub TrackBar52_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar52.Scroll
        NumericUpDown52.Value = CDec(TrackBar52.Value) / 100
    End Sub


    ''' <summary>
    ''' ×1000 pair: 1.234 gives 1234, and the reverse division returns 1.234 exactly.
    ''' </summary>
    Private Sub NumericUpDown51_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown51.ValueChanged
        TrackBar51.Value = NumericUpDown51.Value * 1000
    End Sub
    Private Sub TrackBar51_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar51.Scroll
        NumericUpDown51.Value = CDec(TrackBar51.Value) / 1000
    End Sub


    Private Sub NumericUpDown50_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown50.ValueChanged
        TrackBar50.Value = NumericUpDown50.Value * 100
    End Sub
    Private Sub TrackBar50_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar50.Scroll
        NumericUpDown50.Value = CDec(TrackBar50.Value) / 100
    End Sub


    Private Sub NumericUpDown49_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown49.ValueChanged
        TrackBar49.Value = NumericUpDown49.Value * 100
    End Sub
    Private Sub TrackBar49_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar49.Scroll
        NumericUpDown49.Value = CDec(TrackBar49.Value) / 100
    End Sub


    ''' <summary>
    ''' ×100 scaling: 0.75 on the up-down places TrackBar48 at 75.
    ''' </summary>
    Private Sub NumericUpDown48_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown48.ValueChanged
        TrackBar48.Value = NumericUpDown48.Value * 100
    End Sub

End Class
End Namespace
