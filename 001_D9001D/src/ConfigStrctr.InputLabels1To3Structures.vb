' Holds text labels for thirty-six digital inputs, split into three value-type blocks of twelve.
' Each block starts with a marker word and a checksum word, followed by twelve byte arrays. The
' first two blocks have constructors that set the marker to &HAAAA, zero the checksum and allocate
' each label as a 21-byte array. When asked, they also fill each label with an ASCII default such
' as "   Digital Input-7   ". Input numbers run on across the blocks: 1 to 12, then 13 to 24, then
' 25 to 36. Arrays are reference types, so copying one of these structures copies only the array
' references, and the copy shares its label bytes with the source.
Imports System.IO.Ports


Namespace D9001D
Partial Public Class ConfigStrctr

    Partial Public Structure InStrPrm1Strctr
        '-----------------------------------------------------------------------------------------------------
        '____________________________________________________________________ Объект о пострекционным подогревом 1. Дицифровые входы
        '-----------------------------------------------------------------------------------------------------------------------------
        Public Sub New(ByVal DefParam As Boolean)   'задание нач значений строк
            ' The marker gets &HAAAA whatever DefParam says, so any block built through this
            ' constructor carries it, even when its labels are left blank.
            Me.BlockInitMark = &HAAAA
            ' The checksum starts at zero, and nothing here computes it from the label bytes. A
            ' freshly built block holds 0 in this word whether its labels are blank or filled with
            ' defaults.
            Me.BlockChckSum = 0
            ' New Byte(20) sets the upper bound to 20, which gives 21 elements with indices 0 to
            ' 20. Every label array in both constructors has this size. The default text below
            ' writes every index from 0 to 20, so a filled label uses the whole array and has no
            ' terminating zero byte.
            Me.DigIN01Str = New Byte(20) {}
            Me.DigIN02Str = New Byte(20) {}
            Me.DigIN03Str = New Byte(20) {}
            Me.DigIN04Str = New Byte(20) {}
            Me.DigIN05Str = New Byte(20) {}
            Me.DigIN06Str = New Byte(20) {}
            Me.DigIN07Str = New Byte(20) {}
            Me.DigIN08Str = New Byte(20) {}
            Me.DigIN09Str = New Byte(20) {}
            Me.DigIN10Str = New Byte(20) {}
            Me.DigIN11Str = New Byte(20) {}
            Me.DigIN12Str = New Byte(20) {}
            ' With DefParam False the arrays stay as allocated, all 21 bytes zero, so each label
            ' is empty rather than space-filled. With True every byte of every array in this block
            ' is overwritten.
            If DefParam Then                          ' Обзначение по умолчанию
                ' Builds "   Digital Input-1   ": three spaces at 0 to 2, the fourteen characters
                ' "Digital Input-" at 3 to 16, the digit at 17 and three spaces at 18 to 20, which
                ' makes 21 bytes. Asc returns an Integer character code, and every character used
                ' here is plain ASCII below 128, so each code fits in a Byte.
                Me.DigIN01Str(0) = Asc(" ") : Me.DigIN01Str(1) = Asc(" ") : Me.DigIN01Str(2) = Asc(" ") : Me.DigIN01Str(3) = Asc("D") : Me.DigIN01Str(4) = Asc("i") : Me.DigIN01Str(5) = Asc("g") : Me.DigIN01Str(6) = Asc("i") : Me.DigIN01Str(7) = Asc("t") : Me.DigIN01Str(8) = Asc("a") : Me.DigIN01Str(9) = Asc("l") : Me.DigIN01Str(10) = Asc(" ") : Me.DigIN01Str(11) = Asc("I") : Me.DigIN01Str(12) = Asc("n") : Me.DigIN01Str(13) = Asc("p") : Me.DigIN01Str(14) = Asc("u") : Me.DigIN01Str(15) = Asc("t") : Me.DigIN01Str(16) = Asc("-") : Me.DigIN01Str(17) = Asc("1") : Me.DigIN01Str(18) = Asc(" ") : Me.DigIN01Str(19) = Asc(" ") : Me.DigIN01Str(20) = Asc(" ")
                Me.DigIN02Str(0) = Asc(" ") : Me.DigIN02Str(1) = Asc(" ") : Me.DigIN02Str(2) = Asc(" ") : Me.DigIN02Str(3) = Asc("D") : Me.DigIN02Str(4) = Asc("i") : Me.DigIN02Str(5) = Asc("g") : Me.DigIN02Str(6) = Asc("i") : Me.DigIN02Str(7) = Asc("t") : Me.DigIN02Str(8) = Asc("a") : Me.DigIN02Str(9) = Asc("l") : Me.DigIN02Str(10) = Asc(" ") : Me.DigIN02Str(11) = Asc("I") : Me.DigIN02Str(12) = Asc("n") : Me.DigIN02Str(13) = Asc("p") : Me.DigIN02Str(14) = Asc("u") : Me.DigIN02Str(15) = Asc("t") : Me.DigIN02Str(16) = Asc("-") : Me.DigIN02Str(17) = Asc("2") : Me.DigIN02Str(18) = Asc(" ") : Me.DigIN02Str(19) = Asc(" ") : Me.DigIN02Str(20) = Asc(" ")
                Me.DigIN03Str(0) = Asc(" ") : Me.DigIN03Str(1) = Asc(" ") : Me.DigIN03Str(2) = Asc(" ") : Me.DigIN03Str(3) = Asc("D") : Me.DigIN03Str(4) = Asc("i") : Me.DigIN03Str(5) = Asc("g") : Me.DigIN03Str(6) = Asc("i") : Me.DigIN03Str(7) = Asc("t") : Me.DigIN03Str(8) = Asc("a") : Me.DigIN03Str(9) = Asc("l") : Me.DigIN03Str(10) = Asc(" ") : Me.DigIN03Str(11) = Asc("I") : Me.DigIN03Str(12) = Asc("n") : Me.DigIN03Str(13) = Asc("p") : Me.DigIN03Str(14) = Asc("u") : Me.DigIN03Str(15) = Asc("t") : Me.DigIN03Str(16) = Asc("-") : Me.DigIN03Str(17) = Asc("3") : Me.DigIN03Str(18) = Asc(" ") : Me.DigIN03Str(19) = Asc(" ") : Me.DigIN03Str(20) = Asc(" ")
                Me.DigIN04Str(0) = Asc(" ") : Me.DigIN04Str(1) = Asc(" ") : Me.DigIN04Str(2) = Asc(" ") : Me.DigIN04Str(3) = Asc("D") : Me.DigIN04Str(4) = Asc("i") : Me.DigIN04Str(5) = Asc("g") : Me.DigIN04Str(6) = Asc("i") : Me.DigIN04Str(7) = Asc("t") : Me.DigIN04Str(8) = Asc("a") : Me.DigIN04Str(9) = Asc("l") : Me.DigIN04Str(10) = Asc(" ") : Me.DigIN04Str(11) = Asc("I") : Me.DigIN04Str(12) = Asc("n") : Me.DigIN04Str(13) = Asc("p") : Me.DigIN04Str(14) = Asc("u") : Me.DigIN04Str(15) = Asc("t") : Me.DigIN04Str(16) = Asc("-") : Me.DigIN04Str(17) = Asc("4") : Me.DigIN04Str(18) = Asc(" ") : Me.DigIN04Str(19) = Asc(" ") : Me.DigIN04Str(20) = Asc(" ")
                Me.DigIN05Str(0) = Asc(" ") : Me.DigIN05Str(1) = Asc(" ") : Me.DigIN05Str(2) = Asc(" ") : Me.DigIN05Str(3) = Asc("D") : Me.DigIN05Str(4) = Asc("i") : Me.DigIN05Str(5) = Asc("g") : Me.DigIN05Str(6) = Asc("i") : Me.DigIN05Str(7) = Asc("t") : Me.DigIN05Str(8) = Asc("a") : Me.DigIN05Str(9) = Asc("l") : Me.DigIN05Str(10) = Asc(" ") : Me.DigIN05Str(11) = Asc("I") : Me.DigIN05Str(12) = Asc("n") : Me.DigIN05Str(13) = Asc("p") : Me.DigIN05Str(14) = Asc("u") : Me.DigIN05Str(15) = Asc("t") : Me.DigIN05Str(16) = Asc("-") : Me.DigIN05Str(17) = Asc("5") : Me.DigIN05Str(18) = Asc(" ") : Me.DigIN05Str(19) = Asc(" ") : Me.DigIN05Str(20) = Asc(" ")
                Me.DigIN06Str(0) = Asc(" ") : Me.DigIN06Str(1) = Asc(" ") : Me.DigIN06Str(2) = Asc(" ") : Me.DigIN06Str(3) = Asc("D") : Me.DigIN06Str(4) = Asc("i") : Me.DigIN06Str(5) = Asc("g") : Me.DigIN06Str(6) = Asc("i") : Me.DigIN06Str(7) = Asc("t") : Me.DigIN06Str(8) = Asc("a") : Me.DigIN06Str(9) = Asc("l") : Me.DigIN06Str(10) = Asc(" ") : Me.DigIN06Str(11) = Asc("I") : Me.DigIN06Str(12) = Asc("n") : Me.DigIN06Str(13) = Asc("p") : Me.DigIN06Str(14) = Asc("u") : Me.DigIN06Str(15) = Asc("t") : Me.DigIN06Str(16) = Asc("-") : Me.DigIN06Str(17) = Asc("6") : Me.DigIN06Str(18) = Asc(" ") : Me.DigIN06Str(19) = Asc(" ") : Me.DigIN06Str(20) = Asc(" ")
                Me.DigIN07Str(0) = Asc(" ") : Me.DigIN07Str(1) = Asc(" ") : Me.DigIN07Str(2) = Asc(" ") : Me.DigIN07Str(3) = Asc("D") : Me.DigIN07Str(4) = Asc("i") : Me.DigIN07Str(5) = Asc("g") : Me.DigIN07Str(6) = Asc("i") : Me.DigIN07Str(7) = Asc("t") : Me.DigIN07Str(8) = Asc("a") : Me.DigIN07Str(9) = Asc("l") : Me.DigIN07Str(10) = Asc(" ") : Me.DigIN07Str(11) = Asc("I") : Me.DigIN07Str(12) = Asc("n") : Me.DigIN07Str(13) = Asc("p") : Me.DigIN07Str(14) = Asc("u") : Me.DigIN07Str(15) = Asc("t") : Me.DigIN07Str(16) = Asc("-") : Me.DigIN07Str(17) = Asc("7") : Me.DigIN07Str(18) = Asc(" ") : Me.DigIN07Str(19) = Asc(" ") : Me.DigIN07Str(20) = Asc(" ")
                Me.DigIN08Str(0) = Asc(" ") : Me.DigIN08Str(1) = Asc(" ") : Me.DigIN08Str(2) = Asc(" ") : Me.DigIN08Str(3) = Asc("D") : Me.DigIN08Str(4) = Asc("i") : Me.DigIN08Str(5) = Asc("g") : Me.DigIN08Str(6) = Asc("i") : Me.DigIN08Str(7) = Asc("t") : Me.DigIN08Str(8) = Asc("a") : Me.DigIN08Str(9) = Asc("l") : Me.DigIN08Str(10) = Asc(" ") : Me.DigIN08Str(11) = Asc("I") : Me.DigIN08Str(12) = Asc("n") : Me.DigIN08Str(13) = Asc("p") : Me.DigIN08Str(14) = Asc("u") : Me.DigIN08Str(15) = Asc("t") : Me.DigIN08Str(16) = Asc("-") : Me.DigIN08Str(17) = Asc("8") : Me.DigIN08Str(18) = Asc(" ") : Me.DigIN08Str(19) = Asc(" ") : Me.DigIN08Str(20) = Asc(" ")
                ' Input 9 is the last single-digit label. Its number takes only index 17, leaving
                ' three trailing spaces, the same pattern as inputs 1 to 8 above.
                Me.DigIN09Str(0) = Asc(" ") : Me.DigIN09Str(1) = Asc(" ") : Me.DigIN09Str(2) = Asc(" ") : Me.DigIN09Str(3) = Asc("D") : Me.DigIN09Str(4) = Asc("i") : Me.DigIN09Str(5) = Asc("g") : Me.DigIN09Str(6) = Asc("i") : Me.DigIN09Str(7) = Asc("t") : Me.DigIN09Str(8) = Asc("a") : Me.DigIN09Str(9) = Asc("l") : Me.DigIN09Str(10) = Asc(" ") : Me.DigIN09Str(11) = Asc("I") : Me.DigIN09Str(12) = Asc("n") : Me.DigIN09Str(13) = Asc("p") : Me.DigIN09Str(14) = Asc("u") : Me.DigIN09Str(15) = Asc("t") : Me.DigIN09Str(16) = Asc("-") : Me.DigIN09Str(17) = Asc("9") : Me.DigIN09Str(18) = Asc(" ") : Me.DigIN09Str(19) = Asc(" ") : Me.DigIN09Str(20) = Asc(" ")
                ' From input 10 on, the number needs two bytes, at indices 17 and 18, so only two
                ' trailing spaces remain at 19 and 20. For example, 10 gives "   Digital Input-10
                ' ", still 21 bytes. This keeps the leading spaces and the text start at index 3
                ' the same for every label.
                Me.DigIN10Str(0) = Asc(" ") : Me.DigIN10Str(1) = Asc(" ") : Me.DigIN10Str(2) = Asc(" ") : Me.DigIN10Str(3) = Asc("D") : Me.DigIN10Str(4) = Asc("i") : Me.DigIN10Str(5) = Asc("g") : Me.DigIN10Str(6) = Asc("i") : Me.DigIN10Str(7) = Asc("t") : Me.DigIN10Str(8) = Asc("a") : Me.DigIN10Str(9) = Asc("l") : Me.DigIN10Str(10) = Asc(" ") : Me.DigIN10Str(11) = Asc("I") : Me.DigIN10Str(12) = Asc("n") : Me.DigIN10Str(13) = Asc("p") : Me.DigIN10Str(14) = Asc("u") : Me.DigIN10Str(15) = Asc("t") : Me.DigIN10Str(16) = Asc("-") : Me.DigIN10Str(17) = Asc("1") : Me.DigIN10Str(18) = Asc("0") : Me.DigIN10Str(19) = Asc(" ") : Me.DigIN10Str(20) = Asc(" ")
                Me.DigIN11Str(0) = Asc(" ") : Me.DigIN11Str(1) = Asc(" ") : Me.DigIN11Str(2) = Asc(" ") : Me.DigIN11Str(3) = Asc("D") : Me.DigIN11Str(4) = Asc("i") : Me.DigIN11Str(5) = Asc("g") : Me.DigIN11Str(6) = Asc("i") : Me.DigIN11Str(7) = Asc("t") : Me.DigIN11Str(8) = Asc("a") : Me.DigIN11Str(9) = Asc("l") : Me.DigIN11Str(10) = Asc(" ") : Me.DigIN11Str(11) = Asc("I") : Me.DigIN11Str(12) = Asc("n") : Me.DigIN11Str(13) = Asc("p") : Me.DigIN11Str(14) = Asc("u") : Me.DigIN11Str(15) = Asc("t") : Me.DigIN11Str(16) = Asc("-") : Me.DigIN11Str(17) = Asc("1") : Me.DigIN11Str(18) = Asc("1") : Me.DigIN11Str(19) = Asc(" ") : Me.DigIN11Str(20) = Asc(" ")
                ' Input 12 is the last label of this block. The next structure starts at 13, so
                ' the digits written here must stay in step with that offset when inputs are added
                ' or moved.
                Me.DigIN12Str(0) = Asc(" ") : Me.DigIN12Str(1) = Asc(" ") : Me.DigIN12Str(2) = Asc(" ") : Me.DigIN12Str(3) = Asc("D") : Me.DigIN12Str(4) = Asc("i") : Me.DigIN12Str(5) = Asc("g") : Me.DigIN12Str(6) = Asc("i") : Me.DigIN12Str(7) = Asc("t") : Me.DigIN12Str(8) = Asc("a") : Me.DigIN12Str(9) = Asc("l") : Me.DigIN12Str(10) = Asc(" ") : Me.DigIN12Str(11) = Asc("I") : Me.DigIN12Str(12) = Asc("n") : Me.DigIN12Str(13) = Asc("p") : Me.DigIN12Str(14) = Asc("u") : Me.DigIN12Str(15) = Asc("t") : Me.DigIN12Str(16) = Asc("-") : Me.DigIN12Str(17) = Asc("1") : Me.DigIN12Str(18) = Asc("2") : Me.DigIN12Str(19) = Asc(" ") : Me.DigIN12Str(20) = Asc(" ")
            End If
        End Sub

    End Structure

    ''' <summary>
    ''' Second block, holding the labels for inputs 13 to 24. It has the same layout as the first: a
    ''' marker word, a checksum word, then twelve byte arrays of 21 bytes each once constructed.
    ''' Every label in this block has a two-digit number.
    ''' </summary>
    Public Structure InStrPrm2Strctr
        ''' <summary>
        ''' The constructor below sets this to &amp;HAAAA. A value created as a plain structure, for
        ''' example by Dim without New(DefParam), leaves it at 0 instead.
        ''' </summary>
        Public BlockInitMark As UShort                                   ' const, 0xAAAA, Block Conficuration Parameters
        ''' <summary>
        ''' The constructor below resets this to 0, and nothing in this structure derives it from
        ''' the twelve label arrays.
        ''' </summary>
        Public BlockChckSum As UShort                                    ' To Allow Eeprom load only when tag matched
        '-----------------------------------------------------------------------------------------------------
        '____________________________________________________________________ Объект о пострекционным подогревом 2. Дицифровые входы
        Public DigIN13Str() As Byte                           'строки
        ''' <summary>
        ''' Each of the twelve label fields, starting with DigIN13Str just above, stays Nothing
        ''' until the constructor allocates it. Indexing one on a default structure value therefore
        ''' throws a NullReferenceException.
        ''' </summary>
        Public DigIN14Str() As Byte
        Public DigIN15Str() As Byte
        Public DigIN16Str() As Byte
        Public DigIN17Str() As Byte
        Public DigIN18Str() As Byte
        Public DigIN19Str() As Byte
        Public DigIN20Str() As Byte
        Public DigIN21Str() As Byte
        Public DigIN22Str() As Byte
        Public DigIN23Str() As Byte
        Public DigIN24Str() As Byte
        '-----------------------------------------------------------------------------------------------------------------------------
        Public Sub New(ByVal DefParam As Boolean)   'задание нач значений строк
            ' Uses the same marker constant as the first block and sets it whatever DefParam
            ' holds, so both blocks carry an identical mark once constructed.
            Me.BlockInitMark = &HAAAA
            Me.BlockChckSum = 0
            ' Each array gets 21 bytes, the same width as in the first block, so labels 1 to 24
            ' all share one fixed size.
            Me.DigIN13Str = New Byte(20) {}
            Me.DigIN14Str = New Byte(20) {}
            Me.DigIN15Str = New Byte(20) {}
            Me.DigIN16Str = New Byte(20) {}
            Me.DigIN17Str = New Byte(20) {}
            Me.DigIN18Str = New Byte(20) {}
            Me.DigIN19Str = New Byte(20) {}
            Me.DigIN20Str = New Byte(20) {}
            Me.DigIN21Str = New Byte(20) {}
            Me.DigIN22Str = New Byte(20) {}
            Me.DigIN23Str = New Byte(20) {}
            Me.DigIN24Str = New Byte(20) {}
            ' Same rule as the first block: False leaves every byte of the twelve arrays zero, and
            ' True writes a full 21-byte default text into each.
            If DefParam Then                          ' Обзначение по умолчанию
                ' Writes "   Digital Input-13  ". The digits 1 and 3 sit at indices 17 and 18,
                ' with two trailing spaces at 19 and 20. The other eleven lines of this block
                ' follow the same pattern with only those two digit bytes changed.
                Me.DigIN13Str(0) = Asc(" ") : Me.DigIN13Str(1) = Asc(" ") : Me.DigIN13Str(2) = Asc(" ") : Me.DigIN13Str(3) = Asc("D") : Me.DigIN13Str(4) = Asc("i") : Me.DigIN13Str(5) = Asc("g") : Me.DigIN13Str(6) = Asc("i") : Me.DigIN13Str(7) = Asc("t") : Me.DigIN13Str(8) = Asc("a") : Me.DigIN13Str(9) = Asc("l") : Me.DigIN13Str(10) = Asc(" ") : Me.DigIN13Str(11) = Asc("I") : Me.DigIN13Str(12) = Asc("n") : Me.DigIN13Str(13) = Asc("p") : Me.DigIN13Str(14) = Asc("u") : Me.DigIN13Str(15) = Asc("t") : Me.DigIN13Str(16) = Asc("-") : Me.DigIN13Str(17) = Asc("1") : Me.DigIN13Str(18) = Asc("3") : Me.DigIN13Str(19) = Asc(" ") : Me.DigIN13Str(20) = Asc(" ")
                Me.DigIN14Str(0) = Asc(" ") : Me.DigIN14Str(1) = Asc(" ") : Me.DigIN14Str(2) = Asc(" ") : Me.DigIN14Str(3) = Asc("D") : Me.DigIN14Str(4) = Asc("i") : Me.DigIN14Str(5) = Asc("g") : Me.DigIN14Str(6) = Asc("i") : Me.DigIN14Str(7) = Asc("t") : Me.DigIN14Str(8) = Asc("a") : Me.DigIN14Str(9) = Asc("l") : Me.DigIN14Str(10) = Asc(" ") : Me.DigIN14Str(11) = Asc("I") : Me.DigIN14Str(12) = Asc("n") : Me.DigIN14Str(13) = Asc("p") : Me.DigIN14Str(14) = Asc("u") : Me.DigIN14Str(15) = Asc("t") : Me.DigIN14Str(16) = Asc("-") : Me.DigIN14Str(17) = Asc("1") : Me.DigIN14Str(18) = Asc("4") : Me.DigIN14Str(19) = Asc(" ") : Me.DigIN14Str(20) = Asc(" ")
                Me.DigIN15Str(0) = Asc(" ") : Me.DigIN15Str(1) = Asc(" ") : Me.DigIN15Str(2) = Asc(" ") : Me.DigIN15Str(3) = Asc("D") : Me.DigIN15Str(4) = Asc("i") : Me.DigIN15Str(5) = Asc("g") : Me.DigIN15Str(6) = Asc("i") : Me.DigIN15Str(7) = Asc("t") : Me.DigIN15Str(8) = Asc("a") : Me.DigIN15Str(9) = Asc("l") : Me.DigIN15Str(10) = Asc(" ") : Me.DigIN15Str(11) = Asc("I") : Me.DigIN15Str(12) = Asc("n") : Me.DigIN15Str(13) = Asc("p") : Me.DigIN15Str(14) = Asc("u") : Me.DigIN15Str(15) = Asc("t") : Me.DigIN15Str(16) = Asc("-") : Me.DigIN15Str(17) = Asc("1") : Me.DigIN15Str(18) = Asc("5") : Me.DigIN15Str(19) = Asc(" ") : Me.DigIN15Str(20) = Asc(" ")
                Me.DigIN16Str(0) = Asc(" ") : Me.DigIN16Str(1) = Asc(" ") : Me.DigIN16Str(2) = Asc(" ") : Me.DigIN16Str(3) = Asc("D") : Me.DigIN16Str(4) = Asc("i") : Me.DigIN16Str(5) = Asc("g") : Me.DigIN16Str(6) = Asc("i") : Me.DigIN16Str(7) = Asc("t") : Me.DigIN16Str(8) = Asc("a") : Me.DigIN16Str(9) = Asc("l") : Me.DigIN16Str(10) = Asc(" ") : Me.DigIN16Str(11) = Asc("I") : Me.DigIN16Str(12) = Asc("n") : Me.DigIN16Str(13) = Asc("p") : Me.DigIN16Str(14) = Asc("u") : Me.DigIN16Str(15) = Asc("t") : Me.DigIN16Str(16) = Asc("-") : Me.DigIN16Str(17) = Asc("1") : Me.DigIN16Str(18) = Asc("6") : Me.DigIN16Str(19) = Asc(" ") : Me.DigIN16Str(20) = Asc(" ")
                Me.DigIN17Str(0) = Asc(" ") : Me.DigIN17Str(1) = Asc(" ") : Me.DigIN17Str(2) = Asc(" ") : Me.DigIN17Str(3) = Asc("D") : Me.DigIN17Str(4) = Asc("i") : Me.DigIN17Str(5) = Asc("g") : Me.DigIN17Str(6) = Asc("i") : Me.DigIN17Str(7) = Asc("t") : Me.DigIN17Str(8) = Asc("a") : Me.DigIN17Str(9) = Asc("l") : Me.DigIN17Str(10) = Asc(" ") : Me.DigIN17Str(11) = Asc("I") : Me.DigIN17Str(12) = Asc("n") : Me.DigIN17Str(13) = Asc("p") : Me.DigIN17Str(14) = Asc("u") : Me.DigIN17Str(15) = Asc("t") : Me.DigIN17Str(16) = Asc("-") : Me.DigIN17Str(17) = Asc("1") : Me.DigIN17Str(18) = Asc("7") : Me.DigIN17Str(19) = Asc(" ") : Me.DigIN17Str(20) = Asc(" ")
                Me.DigIN18Str(0) = Asc(" ") : Me.DigIN18Str(1) = Asc(" ") : Me.DigIN18Str(2) = Asc(" ") : Me.DigIN18Str(3) = Asc("D") : Me.DigIN18Str(4) = Asc("i") : Me.DigIN18Str(5) = Asc("g") : Me.DigIN18Str(6) = Asc("i") : Me.DigIN18Str(7) = Asc("t") : Me.DigIN18Str(8) = Asc("a") : Me.DigIN18Str(9) = Asc("l") : Me.DigIN18Str(10) = Asc(" ") : Me.DigIN18Str(11) = Asc("I") : Me.DigIN18Str(12) = Asc("n") : Me.DigIN18Str(13) = Asc("p") : Me.DigIN18Str(14) = Asc("u") : Me.DigIN18Str(15) = Asc("t") : Me.DigIN18Str(16) = Asc("-") : Me.DigIN18Str(17) = Asc("1") : Me.DigIN18Str(18) = Asc("8") : Me.DigIN18Str(19) = Asc(" ") : Me.DigIN18Str(20) = Asc(" ")
                Me.DigIN19Str(0) = Asc(" ") : Me.DigIN19Str(1) = Asc(" ") : Me.DigIN19Str(2) = Asc(" ") : Me.DigIN19Str(3) = Asc("D") : Me.DigIN19Str(4) = Asc("i") : Me.DigIN19Str(5) = Asc("g") : Me.DigIN19Str(6) = Asc("i") : Me.DigIN19Str(7) = Asc("t") : Me.DigIN19Str(8) = Asc("a") : Me.DigIN19Str(9) = Asc("l") : Me.DigIN19Str(10) = Asc(" ") : Me.DigIN19Str(11) = Asc("I") : Me.DigIN19Str(12) = Asc("n") : Me.DigIN19Str(13) = Asc("p") : Me.DigIN19Str(14) = Asc("u") : Me.DigIN19Str(15) = Asc("t") : Me.DigIN19Str(16) = Asc("-") : Me.DigIN19Str(17) = Asc("1") : Me.DigIN19Str(18) = Asc("9") : Me.DigIN19Str(19) = Asc(" ") : Me.DigIN19Str(20) = Asc(" ")
                ' Input 20 changes the first digit at index 17 from 1 to 2, and that pattern
                ' continues through 24.
                Me.DigIN20Str(0) = Asc(" ") : Me.DigIN20Str(1) = Asc(" ") : Me.DigIN20Str(2) = Asc(" ") : Me.DigIN20Str(3) = Asc("D") : Me.DigIN20Str(4) = Asc("i") : Me.DigIN20Str(5) = Asc("g") : Me.DigIN20Str(6) = Asc("i") : Me.DigIN20Str(7) = Asc("t") : Me.DigIN20Str(8) = Asc("a") : Me.DigIN20Str(9) = Asc("l") : Me.DigIN20Str(10) = Asc(" ") : Me.DigIN20Str(11) = Asc("I") : Me.DigIN20Str(12) = Asc("n") : Me.DigIN20Str(13) = Asc("p") : Me.DigIN20Str(14) = Asc("u") : Me.DigIN20Str(15) = Asc("t") : Me.DigIN20Str(16) = Asc("-") : Me.DigIN20Str(17) = Asc("2") : Me.DigIN20Str(18) = Asc("0") : Me.DigIN20Str(19) = Asc(" ") : Me.DigIN20Str(20) = Asc(" ")
                Me.DigIN21Str(0) = Asc(" ") : Me.DigIN21Str(1) = Asc(" ") : Me.DigIN21Str(2) = Asc(" ") : Me.DigIN21Str(3) = Asc("D") : Me.DigIN21Str(4) = Asc("i") : Me.DigIN21Str(5) = Asc("g") : Me.DigIN21Str(6) = Asc("i") : Me.DigIN21Str(7) = Asc("t") : Me.DigIN21Str(8) = Asc("a") : Me.DigIN21Str(9) = Asc("l") : Me.DigIN21Str(10) = Asc(" ") : Me.DigIN21Str(11) = Asc("I") : Me.DigIN21Str(12) = Asc("n") : Me.DigIN21Str(13) = Asc("p") : Me.DigIN21Str(14) = Asc("u") : Me.DigIN21Str(15) = Asc("t") : Me.DigIN21Str(16) = Asc("-") : Me.DigIN21Str(17) = Asc("2") : Me.DigIN21Str(18) = Asc("1") : Me.DigIN21Str(19) = Asc(" ") : Me.DigIN21Str(20) = Asc(" ")
                Me.DigIN22Str(0) = Asc(" ") : Me.DigIN22Str(1) = Asc(" ") : Me.DigIN22Str(2) = Asc(" ") : Me.DigIN22Str(3) = Asc("D") : Me.DigIN22Str(4) = Asc("i") : Me.DigIN22Str(5) = Asc("g") : Me.DigIN22Str(6) = Asc("i") : Me.DigIN22Str(7) = Asc("t") : Me.DigIN22Str(8) = Asc("a") : Me.DigIN22Str(9) = Asc("l") : Me.DigIN22Str(10) = Asc(" ") : Me.DigIN22Str(11) = Asc("I") : Me.DigIN22Str(12) = Asc("n") : Me.DigIN22Str(13) = Asc("p") : Me.DigIN22Str(14) = Asc("u") : Me.DigIN22Str(15) = Asc("t") : Me.DigIN22Str(16) = Asc("-") : Me.DigIN22Str(17) = Asc("2") : Me.DigIN22Str(18) = Asc("2") : Me.DigIN22Str(19) = Asc(" ") : Me.DigIN22Str(20) = Asc(" ")
                Me.DigIN23Str(0) = Asc(" ") : Me.DigIN23Str(1) = Asc(" ") : Me.DigIN23Str(2) = Asc(" ") : Me.DigIN23Str(3) = Asc("D") : Me.DigIN23Str(4) = Asc("i") : Me.DigIN23Str(5) = Asc("g") : Me.DigIN23Str(6) = Asc("i") : Me.DigIN23Str(7) = Asc("t") : Me.DigIN23Str(8) = Asc("a") : Me.DigIN23Str(9) = Asc("l") : Me.DigIN23Str(10) = Asc(" ") : Me.DigIN23Str(11) = Asc("I") : Me.DigIN23Str(12) = Asc("n") : Me.DigIN23Str(13) = Asc("p") : Me.DigIN23Str(14) = Asc("u") : Me.DigIN23Str(15) = Asc("t") : Me.DigIN23Str(16) = Asc("-") : Me.DigIN23Str(17) = Asc("2") : Me.DigIN23Str(18) = Asc("3") : Me.DigIN23Str(19) = Asc(" ") : Me.DigIN23Str(20) = Asc(" ")
                ' Input 24 closes this block with "   Digital Input-24  ", and the next block
                ' picks up the numbering at 25.
                Me.DigIN24Str(0) = Asc(" ") : Me.DigIN24Str(1) = Asc(" ") : Me.DigIN24Str(2) = Asc(" ") : Me.DigIN24Str(3) = Asc("D") : Me.DigIN24Str(4) = Asc("i") : Me.DigIN24Str(5) = Asc("g") : Me.DigIN24Str(6) = Asc("i") : Me.DigIN24Str(7) = Asc("t") : Me.DigIN24Str(8) = Asc("a") : Me.DigIN24Str(9) = Asc("l") : Me.DigIN24Str(10) = Asc(" ") : Me.DigIN24Str(11) = Asc("I") : Me.DigIN24Str(12) = Asc("n") : Me.DigIN24Str(13) = Asc("p") : Me.DigIN24Str(14) = Asc("u") : Me.DigIN24Str(15) = Asc("t") : Me.DigIN24Str(16) = Asc("-") : Me.DigIN24Str(17) = Asc("2") : Me.DigIN24Str(18) = Asc("4") : Me.DigIN24Str(19) = Asc(" ") : Me.DigIN24Str(20) = Asc(" ")
            End If
        End Sub
    End Structure

    Partial Public Structure InStrPrm3Strctr ' параметры дискретных входов
        ''' <summary>
        ''' Marker for the third block, which covers inputs 25 to 36. A value created as a plain
        ''' structure holds 0 here until something assigns &amp;HAAAA.
        ''' </summary>
        Public BlockInitMark As UShort                                  ' const, 0xAAAA, Block Conficuration Parameters
        ''' <summary>
        ''' Like the marker, this is 0 in a plain structure value until something assigns it.
        ''' </summary>
        Public BlockChckSum As UShort                                    ' To Allow Eeprom load only when tag matched
        '-----------------------------------------------------------------------------------------------------
        '__________________________________________________________________________________ Дискретные входы насоса 3
        Public DigIN25Str() As Byte                           'строки
        ''' <summary>
        ''' Together with DigIN25Str above, these twelve arrays hold the labels for inputs 25 to 36.
        ''' In a plain structure value they are Nothing until something assigns them, so indexing
        ''' them earlier throws a NullReferenceException.
        ''' </summary>
        Public DigIN26Str() As Byte
        Public DigIN27Str() As Byte
        Public DigIN28Str() As Byte
        Public DigIN29Str() As Byte
        Public DigIN30Str() As Byte
        Public DigIN31Str() As Byte
        Public DigIN32Str() As Byte
        Public DigIN33Str() As Byte
        Public DigIN34Str() As Byte
        Public DigIN35Str() As Byte
        ''' <summary>
        ''' DigIN36Str is the last of the thirty-six label fields spread across the three blocks.
        ''' </summary>
        Public DigIN36Str() As Byte
    End Structure

End Class
End Namespace
