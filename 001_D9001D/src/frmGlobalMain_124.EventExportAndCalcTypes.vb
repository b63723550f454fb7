' Exports the rows of an event-list DataGridView to a file, and turns raw integer readings into
' scaled number text. The two save functions share one pattern. Each writes a four-line device
' header from the form's shared state (DevTypInfo, MBSlvAddrVar, FileSaveTime), then a column
' header, then one line per grid row, repeating the header after every 25 data rows. The CSV
' writer quotes every field, while the text writer pads each column to the width that
' EvntWrFormatter looks up by column Name. The two converters pick a divisor, decimal count and
' unit from a type and from the shared ratio fields VoltTrfRatio, CurrTrfRatio and ActRatio.
Imports Microsoft.VisualBasic.Logging

Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

#Region "System Params"

#Region "Params of System "

#End Region

#End Region

#Region "Readed Values"

#Region "Event"

#End Region

#End Region

#Region "Shared Functions"

#Region "File Save Functions"

    ''' <summary>
    ''' Writes a semicolon-separated file and returns True once the writer is closed. If opening or
    ''' writing the file fails, it shows the error, closes any open writer and returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As System.Windows.Forms.DataGridView) As Boolean

        Dim l As Integer                 'Satir Sayisi
        Dim v As Integer                 'Kayit sütun
        Dim k As Integer
        Dim temp, temp2 As String
        Dim temphdr As String
        Dim tempstr1 As String

        ' Every field, including the last one on a line, is wrapped in double quotes and followed
        ' by this separator, so each line ends with ";".
        Dim str As String = ";"

        Dim swr As IO.StreamWriter = Nothing

        Try

            ' The writer opens in overwrite mode. A new file is created, and saving to an existing
            ' file replaces its current content.
            temp = ""
            temp2 = ""
            temphdr = ""
            tempstr1 = ""

            'Dosya yoksa yaratılıyor, varsa üzerine yazılıyor (UTF8)
            swr = New IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            'Yazılan ilk kısım - yan yana
            temp = "" + """Device Type : """ + str + """" + DevTypInfo(0).ToString("X4") + """" + str
            swr.WriteLine(temp)

            temp = "" + """Device Address : """ + str + """" + MBSlvAddrVar.ToString + """" + str
            swr.WriteLine(temp)

            ' FileSaveTime is only read here, never set. Its date part uses a two-digit year with
            ' dots, and the next line writes the 24-hour time with dots as well.
            temp = "" + """File Save Date : """ + str + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + str
            swr.WriteLine(temp)

            temp = "" + """File Save Time : """ + str + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + str
            swr.WriteLine(temp)

            swr.WriteLine()

            temp = ""

            'k sütunlar
            For k = 0 To Dgv.Columns.Count - 1
                ' The header line is built once and kept in temphdr so it can be written again at
                ' each 25-row break below.
                temphdr = temphdr + """" + String.Format("{0}", Dgv.Columns(k).HeaderText) + """" + str
            Next k
            swr.WriteLine(temphdr)

            l = 0

            'Row sayýsý kadar - burasý dinamik 
            For y = 0 To Dgv.RowCount - 2

                tempstr1 = ""

                'Sütun sayýsý kadar - kayýtlar
                For v = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing is written as an empty field. A cell that
                    ' fails shows a message and that field is left out of the line, but the
                    ' remaining cells and rows are still written.
                    Try

                        'Dgv'deki row ve kolona yazılýyor.

                        temp = Convert.ToString(Dgv.Rows(y).Cells(v).Value)
                        temp2 = temp

                        While temp2.Contains(vbCrLf)

                            ' InStr is 1-based, so l is the position of the CR. For "ab" CRLF "cd"
                            ' (length 6), l = 3, Substring(0, 2) gives "ab" and Substring(4, 2)
                            ' gives "cd", which makes "ab cd". A CR or LF that stands alone is
                            ' left as it is.
                            l = InStr(temp2, Chr(13) + Chr(10))

                            temp2 = temp2.Substring(0, l - 1) + Chr(32) + temp2.Substring(l + 1, temp2.Length - l - 1)

                        End While

                        ' Embedded quotes are doubled so the field stays one CSV value: a"b is
                        ' written as "a""b";.
                        tempstr1 = tempstr1 + """" + String.Format("{0}", temp2.Replace("""", """""")) + """" + str

                    Catch ex As Exception
                        ' The dialog appears once for each failing cell, so many bad cells mean
                        ' many dialogs while the file stays open.
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next v

                swr.WriteLine(tempstr1)

                ' y is zero-based, so after data rows 25, 50, 75 and so on, a blank line and the
                ' header are written again.
                If (((y + 1) Mod 25) = 0) Then
                    swr.WriteLine()
                    swr.WriteLine(temphdr)

                End If

            Next y

            swr.Close()

        Catch ex As Exception
            ' There is no Finally block, so the writer is closed in both the success path and this
            ' Catch. swr is still Nothing if the constructor itself failed.
            If swr IsNot Nothing Then swr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the same grid as fixed-width text and returns True on success or False after an error
    ''' dialog. Each column's width and underline come from EvntWrFormatter, which is keyed by the
    ''' column's Name rather than its HeaderText.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As System.Windows.Forms.DataGridView) As Boolean

        Dim l As Integer                 'Satir Sayisi
        Dim v As Integer                 'Kayýt sütun
        Dim k As Integer                 'Hücre Adedi

        Dim tempcol As String            'Data Grid Ýsmi
        Dim tempfrmt As String           'Formatlayýcý için
        Dim temphdr As String            'Kayitlar için - dýþarýdaki alt çizgili
        Dim temprec As String            'Kayitlar için - içerideki
        Dim temp, temp2 As String        'index ve text loop
        Dim tempstr2 As String
        Dim tempstr3 As String

        Dim swr As IO.StreamWriter = Nothing       'Yazýcý


        Try

            ' Overwrite mode as in the CSV writer, so an existing file is replaced.
            tempstr2 = ""
            tempstr3 = ""

            temp = ""
            temp2 = ""
            tempfrmt = ""
            tempcol = ""
            temprec = ""
            temphdr = ""

            'Dosya yoksa yaratılıyor, varsa üzerine yazılıyor (UTF8)
            swr = New IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            'Yazılan ilk kısım - alt alta
            temp = String.Format("{0,20}{1,-25}", "Device Type : ", DevTypInfo(0).ToString("X4"))
            swr.WriteLine(temp)

            temp = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            swr.WriteLine(temp)

            temp = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            swr.WriteLine(temp)

            temp = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            swr.WriteLine(temp)

            swr.WriteLine()

            temp = ""

            'Data Grid Kolon Adýný Buluyor.
            'k sütunlar
            For k = 0 To Dgv.Columns.Count - 1

                'Okunan indexteki kolon adýný buluyoruz.
                tempcol = Dgv.Columns(k).Name

                'Kolona karþýlýk gelen formatý tempfrmt'ye veriyor.
                Call EvntWrFormatter(tempcol, tempfrmt, tempstr3)

                'Kolon baþlýklarý temphdr'ye ekleniyor.
                temphdr = temphdr + String.Format(tempfrmt, Dgv.Columns(k).HeaderText) + " "

                'Alt çizgi satýrý temprec'e ekleniyor.
                temprec = temprec + String.Format(tempfrmt, tempstr3) + " "

            Next k

            ' The header block is underline, header, underline, then a blank line. The same block
            ' is written again at every 25-row break.
            swr.WriteLine(temprec)
            swr.WriteLine(temphdr)
            swr.WriteLine(temprec)
            swr.WriteLine()

            l = 0

            'Row sayýsý kadar 
            For y = 0 To Dgv.RowCount - 2

                tempstr2 = ""

                'Sütun sayýsý kadar - kayýtlar
                For v = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing is written as an empty field. There is no
                    ' per-cell handler here, so a failing cell ends the whole save through the
                    ' outer Catch, which closes the file, and the function returns False.
                    temp = Convert.ToString(Dgv.Rows(y).Cells(v).Value)
                    temp2 = temp

                    'Okunan indexteki kolon adýný buluyoruz.
                    tempcol = Dgv.Columns(v).Name

                    'Satýr sonu karakterleri boþluk ile deðiþtiriliyor.
                    While temp2.Contains(vbCrLf)
                        l = InStr(temp2, Chr(13) + Chr(10))
                        temp2 = temp2.Substring(0, l - 1) + " " + temp2.Substring(l + 1, temp2.Length - l - 1)
                    End While

                    ' The call is repeated for each cell and gives the same format for the same
                    ' column. It overwrites tempfrmt and tempstr3, which are also used by the
                    ' header block.
                    Call EvntWrFormatter(tempcol, tempfrmt, tempstr3)

                    'Formatlanan deðer tempstr2'ye ekleniyor.
                    tempstr2 = tempstr2 + String.Format(tempfrmt, temp2) + " "

                Next v

                swr.WriteLine(tempstr2)

                ' This uses the same 25-row rule as the CSV writer, but it writes the full
                ' underlined header block instead of a single header line.
                If (((y + 1) Mod 25) = 0) Then

                    swr.WriteLine()
                    swr.WriteLine(temprec)
                    swr.WriteLine(temphdr)
                    swr.WriteLine(temprec)
                    swr.WriteLine()

                End If


            Next y
            'Event dosyasýný kapatýyor
            swr.Close()

        Catch ex As Exception
            If swr IsNot Nothing Then swr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function

#End Region

#Region "Event"

    ''' <summary>
    ''' Returns, through its ByRef parameters, a composite format string that right-aligns a value
    ''' in the column's width, and a line of "=" of that same width used as the header underline.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        'Variables
        Dim clmn As Integer                 'Data grid kolon index'i
        Dim ClmnWrTxt As System.Text.StringBuilder
        Dim TmpTxt As String

        Try

            ClmnWrTxt = New System.Text.StringBuilder

            clmn = 0
            TmpTxt = ""

            'Kolon adýna göre kolon geniþliði belirleniyor.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    clmn = 10
                Case "DtGrd_Col_Event"
                    clmn = 55
                Case "DtGrd_Col_Date"
                    clmn = 25
                Case "DtGrd_Col_Mode"
                    clmn = 25
                Case "DtGrd_Col_State"
                    clmn = 30
                Case "DtGrd_Col_GVolt"
                    clmn = 50
                Case "DtGrd_Col_GCur"
                    clmn = 50
                Case "DtGrd_Col_GFrq"
                    clmn = 25
                Case "DtGrd_Col_GWatt"
                    clmn = 30
                Case "DtGrd_Col_GPf"
                    clmn = 25
                Case "DtGrd_Col_OilPrs"
                    clmn = 30
                Case "DtGrd_Col_EngTemp"
                    clmn = 30
                Case "DtGrd_Col_FlLvl"
                    clmn = 25
                Case "DtGrd_Col_OilTemp"
                    clmn = 30
                Case "DtGrd_Col_CnpyTemp"
                    clmn = 30
                Case "DtGrd_Col_AmbTemp"
                    clmn = 30
                Case "DtGrd_Col_EngSpd"
                    clmn = 25
                Case "DtGrd_Col_BatVolt"
                    clmn = 25
                Case "DtGrd_Col_AirDifPrs"
                    clmn = 50
                Case "DtGrd_Col_AmbAirTemp"
                    clmn = 30
                Case "DtGrd_Col_ExGasTemp"
                    clmn = 30
                Case "DtGrd_Col_EngRunHours"
                    clmn = 30
                Case "DtGrd_Col_SPN"
                    clmn = 30
                Case "DtGrd_Col_FMI"
                    clmn = 30
                Case "DtGrd_Col_MVolt"
                    clmn = 50
                Case "DtGrd_Col_MFrq"
                    clmn = 25
                Case "DtGrd_Col_ChrgVlt"
                    clmn = 25
            End Select

            ' For "DtGrd_Col_EventNo" this gives "{0,10}". A width of 0 gives "{0,0}", which adds
            ' no padding.
            StrFrmt = "{0," + clmn.ToString + "}"
            ' StringBuilder.Insert with a count inserts clmn copies of "=", so width 10 gives ten
            ' "=" characters and width 0 gives an empty string.
            SubLine = ClmnWrTxt.Insert(0, "=", clmn).ToString

        Catch ex As Exception

            ' Because the condition is the constant False, errors are swallowed with no message,
            ' and the ByRef outputs keep whatever they held before.
            If False Then
                MsgBox("EvntWrFormatter() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

#End Region

#End Region

#Region "Convert CalcTypeWithType"
    ''' <summary>
    ''' Scales a raw Long by the chosen type and returns only the number text. The type and, for
    ''' voltage, current and power, the shared ratio field choose a power-of-ten divisor
    ''' (dotplcindx) and a post-processing step (indx).
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Long, ByVal tmpType As MB411_CalcTypes) As String
        'Bu bir özellik deðil, tamamen kendi çaplý bir fonksiyon
        Dim dotplcindx As Integer
        Dim indx As Integer
        Dim retval As String
        Dim tempdbl As Double
        Dim tempstr As Double
        Dim FrmtdVal As String

        retval = ""
        FrmtdVal = ""

        'Tipler açýlýyor

        Select Case tmpType

            Case MB411_CalcTypes.VOLTt
                retval = "V"

                ' The thresholds are inclusive: a ratio of 100 uses one decimal and no
                ' post-processing, while 101 up to 1000 uses no division and post-processing step
                ' 1.
                If (VoltTrfRatio <= 100) Then
                    dotplcindx = 1
                    indx = 0
                ElseIf (VoltTrfRatio <= 1000) Then
                    dotplcindx = 0
                    indx = 1
                Else
                    retval = "kV"
                    If (VoltTrfRatio <= 10000) Then
                        dotplcindx = 4
                        indx = 2
                    Else
                        dotplcindx = 4
                        indx = 3
                    End If

                End If

            Case MB411_CalcTypes.CURRNTt
                retval = "A"

                If (CurrTrfRatio <= 100) Then
                    dotplcindx = 1
                    indx = 0
                ElseIf (CurrTrfRatio <= 1000) Then
                    dotplcindx = 0
                    indx = 1
                Else
                    retval = "kA"
                    dotplcindx = 4
                    indx = 2
                End If

            ' All three power types share one ActRatio ladder and differ only in unit. Above a
            ' ratio of 1000 the unit changes from the k prefix to the M prefix.
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVAt

                If tmpType = MB411_CalcTypes.kWt Then
                    retval = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    retval = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    retval = "kVA"
                End If

                If (ActRatio <= 100) Then

                    dotplcindx = 2
                    indx = 1

                ElseIf (ActRatio <= 1000) Then

                    dotplcindx = 0
                    indx = 2

                ElseIf (ActRatio <= 10000) Then

                    If tmpType = MB411_CalcTypes.kWt Then
                        retval = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        retval = "MVAr"

                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        retval = "MVA"
                    End If

                    dotplcindx = 5
                    indx = 3

                ElseIf (ActRatio <= 100000) Then

                    If tmpType = MB411_CalcTypes.kWt Then
                        retval = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        retval = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        retval = "MVA"
                    End If

                    dotplcindx = 5
                    indx = 4

                Else

                    If tmpType = MB411_CalcTypes.kWt Then
                        retval = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        retval = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        retval = "MVA"
                    End If

                    ' For ratios above 100000 there is no division, and indx 5 is not matched by
                    ' the later Select, so the raw value is returned unchanged.
                    dotplcindx = 0
                    indx = 5

                End If

            Case MB411_CalcTypes.COSt
                retval = " "
                dotplcindx = 3
                indx = 0

            Case MB411_CalcTypes.FREQt
                retval = "Hz"
                dotplcindx = 2
                indx = 0

            Case MB411_CalcTypes.HOURt
                retval = "Hr"
                dotplcindx = 1
                indx = 0

            Case MB411_CalcTypes.TEMPt
                retval = "°C"
                If UseFahrenheit <> 0 Then
                    retval = "°F"
                End If
                dotplcindx = 1
                indx = 0

            Case MB411_CalcTypes.ONEDOTt
                retval = " "
                dotplcindx = 1
                indx = 0

            Case MB411_CalcTypes.ONEDWt
                retval = " "
                dotplcindx = 0
                indx = 1

            Case MB411_CalcTypes.kWht
                retval = "kWh"
                dotplcindx = 1
                indx = 0

            Case MB411_CalcTypes.kVArht
                retval = "kVArh"
                dotplcindx = 1
                indx = 0

            Case MB411_CalcTypes.RATEt
                retval = "%"
                dotplcindx = 1
                indx = 0

            Case Else
                retval = " "
                dotplcindx = 0
                indx = 0

        End Select

        'dotplcindx'e göre bölme yapýyor.
        Select Case dotplcindx
            Case 0
                tempdbl = Value
                FrmtdVal = tempdbl.ToString
            Case 1
                ' "/" is floating-point division in VB, so the Long Value is not truncated:
                ' 2305 / 10 = 230.5.
                tempdbl = Value / 10
                ' The "#" before the point drops a leading zero, so 0.5 formats as ".5".
                FrmtdVal = tempdbl.ToString("#.0")
            Case 2
                tempdbl = Value / 100
                FrmtdVal = tempdbl.ToString("#.00")
            Case 3
                tempdbl = Value / 1000
                FrmtdVal = tempdbl.ToString("#.000")
            Case 4
                tempdbl = Value / 10000
                FrmtdVal = tempdbl.ToString("#.0000")
            Case 5
                tempdbl = Value / 100000
                FrmtdVal = tempdbl.ToString("#.00000")
        End Select

        ' Only indx 1 to 4 pass the formatted text to funcDontWrite, with indx as its second
        ' argument. For indx 0 and 5 the plain Double is used instead, so the decimal pattern is
        ' not applied: FREQt with Value 5 returns "0.05", not ".05".
        Select Case indx
            Case 1
                tempstr = funcDontWrite(FrmtdVal, 1)

            Case 2
                tempstr = funcDontWrite(FrmtdVal, 2)

            Case 3
                tempstr = funcDontWrite(FrmtdVal, 3)

            Case 4
                tempstr = funcDontWrite(FrmtdVal, 4)

            Case Else
                tempstr = tempdbl

        End Select

        ' Double.ToString uses the current culture, so the decimal separator can be a comma on
        ' some systems.
        Convert_CalcTypeWithType = tempstr.ToString

    End Function

    ''' <summary>
    ''' Works like Convert_CalcTypeWithType but takes an Integer value and a position in
    ''' Calc_DisplayTypes, and appends the unit text to the number. Codes 0 to 9 and 11 to 14 are
    ''' handled; 10 or any other code falls to the default, with no scaling and a blank unit.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String

        Dim dotplcindx As Integer
        Dim indx1 As Integer
        Dim retval As String
        Dim tempdbl As Double
        Dim tempstr As Double
        Dim FrmtdVal As String

        Dim tmpType As Integer

        ' indx selects the display type only. The scaling step lives in indx1, so the two must not
        ' be mixed up when editing.
        tmpType = Calc_DisplayTypes(indx)

        retval = ""
        FrmtdVal = ""

        'Tipler açýlýyor
        Select Case tmpType

            Case 0
                retval = "V"

                If (VoltTrfRatio <= 100) Then
                    dotplcindx = 1
                    indx1 = 0
                ElseIf (VoltTrfRatio <= 1000) Then
                    dotplcindx = 0
                    indx1 = 1
                Else
                    retval = "kV"
                    If (VoltTrfRatio <= 10000) Then
                        dotplcindx = 4
                        indx1 = 2
                    Else
                        dotplcindx = 4
                        indx1 = 3
                    End If

                End If

            Case 1
                retval = "A"

                If (CurrTrfRatio <= 100) Then
                    dotplcindx = 1
                    indx1 = 0
                ElseIf (CurrTrfRatio <= 1000) Then
                    dotplcindx = 0
                    indx1 = 1
                Else
                    retval = "kA"
                    dotplcindx = 4
                    indx1 = 2
                End If

            ' Codes 2, 3 and 4 are active power, reactive power and apparent power, using the same
            ' ActRatio thresholds and M-prefix switch as the typed version.
            Case 2, 3, 4

                If tmpType = 2 Then
                    retval = "kW"
                ElseIf tmpType = 3 Then
                    retval = "kVAr"
                ElseIf tmpType = 4 Then
                    retval = "kVA"
                End If

                If (ActRatio <= 100) Then

                    dotplcindx = 2
                    indx1 = 1

                ElseIf (ActRatio <= 1000) Then

                    dotplcindx = 0
                    indx1 = 2

                ElseIf (ActRatio <= 10000) Then

                    If tmpType = 2 Then
                        retval = "MW"
                    ElseIf tmpType = 3 Then
                        retval = "MVAr"
                    ElseIf tmpType = 4 Then
                        retval = "MVA"
                    End If

                    dotplcindx = 5
                    indx1 = 3

                ElseIf (ActRatio <= 100000) Then

                    If tmpType = 2 Then
                        retval = "MW"
                    ElseIf tmpType = 3 Then
                        retval = "MVAr"
                    ElseIf tmpType = 4 Then
                        retval = "MVA"
                    End If

                    dotplcindx = 5
                    indx1 = 4

                Else

                    If tmpType = 2 Then
                        retval = "MW"
                    ElseIf tmpType = 3 Then
                        retval = "MVAr"
                    ElseIf tmpType = 4 Then
                        retval = "MVA"
                    End If

                    dotplcindx = 0
                    indx1 = 5

                End If

            Case 5

                retval = " "
                dotplcindx = 3
                indx1 = 0

            Case 6
                retval = "Hz"
                dotplcindx = 2
                indx1 = 0

            Case 7
                retval = "h"
                dotplcindx = 1
                indx1 = 0

            ' The Fahrenheit flag only changes the unit label. Value is divided by 10 as it is for
            ' Celsius, with no temperature conversion.
            Case 11
                retval = "°C"
                If UseFahrenheit <> 0 Then
                    retval = "°F"
                End If
                dotplcindx = 1
                indx1 = 0

            Case 8
                retval = " "
                dotplcindx = 1
                indx1 = 0

            Case 9

                retval = " "
                dotplcindx = 0
                indx1 = 1

            Case 12
                retval = "kWh"
                dotplcindx = 1
                indx1 = 0

            Case 13
                retval = "kVArh"
                dotplcindx = 1
                indx1 = 0

            Case 14
                retval = "%"
                dotplcindx = 1
                indx1 = 0

            Case Else
                retval = " "
                dotplcindx = 0
                indx1 = 0

        End Select

        'dotplcindx'e göre bölme yapýyor.
        Select Case dotplcindx
            Case 0
                tempdbl = Value
                FrmtdVal = tempdbl.ToString
            Case 1
                tempdbl = Value / 10
                FrmtdVal = tempdbl.ToString("#.0")
            Case 2
                tempdbl = Value / 100
                FrmtdVal = tempdbl.ToString("#.00")
            Case 3
                tempdbl = Value / 1000
                FrmtdVal = tempdbl.ToString("#.000")
            Case 4
                tempdbl = Value / 10000
                FrmtdVal = tempdbl.ToString("#.0000")
            Case 5
                tempdbl = Value / 100000
                FrmtdVal = tempdbl.ToString("#.00000")
        End Select

        Select Case indx1
            Case 1
                tempstr = funcDontWrite(FrmtdVal, 1)

            Case 2
                tempstr = funcDontWrite(FrmtdVal, 2)

            Case 3
                tempstr = funcDontWrite(FrmtdVal, 3)

            Case 4
                tempstr = funcDontWrite(FrmtdVal, 4)

            Case Else
                tempstr = tempdbl

        End Select

        ' The unit is joined with no space between. For Value 2305, type code 0 and VoltTrfRatio
        ' 50, this gives 230.5 followed by "V", so "230.5V". The blank-unit types add a trailing
        ' space instead.
        Convert_CalcType = tempstr.ToString + retval

    End Function
#End Region

End Class
End Namespace
