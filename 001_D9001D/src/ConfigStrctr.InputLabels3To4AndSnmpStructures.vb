' Builds the byte-array contents of three configuration blocks nested in ConfigStrctr: two blocks
' of fixed-width 21-byte digital-input labels (inputs 25 to 36, then 37 to 44 plus four 21-byte
' network text fields) and a field list for SNMP settings. Each input-block constructor writes the
' header marker and a zero checksum, then allocates every array at 21 bytes before it looks at
' DefParam. Only when DefParam is True are the arrays filled character by character with
' space-padded default text; with False the arrays exist but every byte stays zero. Option Strict
' On is why every character goes through an explicit CByte conversion.
Option Strict On

Namespace D9001D
Partial Public Class ConfigStrctr

#Region "Structures"

#Region "Input Parameters 3"

    'Input Parameters structure
    Partial Public Structure InStrPrm3Strctr

        '************************* STRUCTURE ELEMENTS *****************************
        '=========================== DI PROPERTY ====================
        '--------------------------------------------------------
        '--------------------------------------------------------

        '************************* STRUCTURE INITIALIZATION **********************
        Public Sub New(ByVal DefParam As Boolean)

            ' The marker is written on every construction and before the DefParam branch, so
            ' default and blank blocks carry the same header value.
            BlockInitMark = &HAAAA
            ' The checksum is only reset here, never computed; it stays zero after construction
            ' whatever the label arrays hold, so no checksum over the contents exists until
            ' something else sets one.
            BlockChckSum = 0

            '------------------------------------------------------
            DigIN25Str = New Byte(20) {}  'Array length is 21
            ' Each array is allocated before the DefParam test, so a block built with New(False)
            ' still has twelve non-null 21-byte arrays, all bytes zero; only an instance created
            ' without this constructor, such as a plain Dim of the structure, leaves these fields
            ' as Nothing.
            DigIN26Str = New Byte(20) {}  'Array length is 21
            DigIN27Str = New Byte(20) {}  'Array length is 21
            DigIN28Str = New Byte(20) {}  'Array length is 21
            DigIN29Str = New Byte(20) {}  'Array length is 21
            DigIN30Str = New Byte(20) {}  'Array length is 21
            DigIN31Str = New Byte(20) {}  'Array length is 21
            DigIN32Str = New Byte(20) {}  'Array length is 21
            DigIN33Str = New Byte(20) {}  'Array length is 21
            DigIN34Str = New Byte(20) {}  'Array length is 21
            DigIN35Str = New Byte(20) {}  'Array length is 21
            ' The twelve arrays are separate objects, but copying the structure copies only the
            ' array references, so two copies of a block share the same label buffers and writing
            ' bytes through one changes the other.
            DigIN36Str = New Byte(20) {}  'Array length is 21
            '------------------------------------------------------

            If DefParam = True Then
                '--------------------------------------------------------
                DigIN25Str(0) = CByte(AscW(" "))
                ' Every default label uses one 21-byte layout: indices 0 to 2 are spaces, 3 to 9
                ' spell Digital, 10 is a space, 11 to 15 spell Input, 16 is a hyphen, 17 and 18
                ' hold the two-digit input number, and 19 and 20 are trailing spaces.
                DigIN25Str(1) = CByte(AscW(" "))
                DigIN25Str(2) = CByte(AscW(" "))
                ' AscW returns the UTF-16 code of the character, for example 68 for D, and CByte
                ' narrows it to one byte; a character with a code above 255 would make CByte throw
                ' an OverflowException, so only single-byte characters can be stored this way.
                DigIN25Str(3) = CByte(AscW("D"))
                DigIN25Str(4) = CByte(AscW("i"))
                DigIN25Str(5) = CByte(AscW("g"))
                DigIN25Str(6) = CByte(AscW("i"))
                DigIN25Str(7) = CByte(AscW("t"))
                DigIN25Str(8) = CByte(AscW("a"))
                DigIN25Str(9) = CByte(AscW("l"))
                DigIN25Str(10) = CByte(AscW(" "))
                ' With three leading spaces and one space at index 10, the visible text runs from
                ' index 3 through index 18, which is 16 characters centred with three spaces
                ' before and two after.
                DigIN25Str(11) = CByte(AscW("I"))
                DigIN25Str(12) = CByte(AscW("n"))
                DigIN25Str(13) = CByte(AscW("p"))
                DigIN25Str(14) = CByte(AscW("u"))
                DigIN25Str(15) = CByte(AscW("t"))
                DigIN25Str(16) = CByte(AscW("-"))
                DigIN25Str(17) = CByte(AscW("2"))
                ' The input number is split into two separate digit characters, tens at index 17
                ' and units at index 18, so a three-digit number would need the trailing padding
                ' to shift.
                DigIN25Str(18) = CByte(AscW("5"))
                ' The two trailing spaces pad the text to the full 21 bytes; no zero byte ends the
                ' text, so the fixed width, not a terminator, marks where each label stops.
                DigIN25Str(19) = CByte(AscW(" "))
                DigIN25Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN26Str(0) = CByte(AscW(" "))
                ' The blocks for inputs 26 to 36 repeat this layout exactly and differ only at
                ' indices 17 and 18, so a change to the label wording has to be made in every
                ' block to keep them alike.
                DigIN26Str(1) = CByte(AscW(" "))
                DigIN26Str(2) = CByte(AscW(" "))
                DigIN26Str(3) = CByte(AscW("D"))
                DigIN26Str(4) = CByte(AscW("i"))
                DigIN26Str(5) = CByte(AscW("g"))
                DigIN26Str(6) = CByte(AscW("i"))
                DigIN26Str(7) = CByte(AscW("t"))
                DigIN26Str(8) = CByte(AscW("a"))
                DigIN26Str(9) = CByte(AscW("l"))
                DigIN26Str(10) = CByte(AscW(" "))
                DigIN26Str(11) = CByte(AscW("I"))
                DigIN26Str(12) = CByte(AscW("n"))
                DigIN26Str(13) = CByte(AscW("p"))
                DigIN26Str(14) = CByte(AscW("u"))
                DigIN26Str(15) = CByte(AscW("t"))
                DigIN26Str(16) = CByte(AscW("-"))
                DigIN26Str(17) = CByte(AscW("2"))
                ' For input 26 only the units digit changes to 6 while index 17 keeps the 2 used
                ' since input 25.
                DigIN26Str(18) = CByte(AscW("6"))
                DigIN26Str(19) = CByte(AscW(" "))
                DigIN26Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN27Str(0) = CByte(AscW(" "))
                DigIN27Str(1) = CByte(AscW(" "))
                DigIN27Str(2) = CByte(AscW(" "))
                DigIN27Str(3) = CByte(AscW("D"))
                DigIN27Str(4) = CByte(AscW("i"))
                DigIN27Str(5) = CByte(AscW("g"))
                DigIN27Str(6) = CByte(AscW("i"))
                DigIN27Str(7) = CByte(AscW("t"))
                DigIN27Str(8) = CByte(AscW("a"))
                DigIN27Str(9) = CByte(AscW("l"))
                DigIN27Str(10) = CByte(AscW(" "))
                DigIN27Str(11) = CByte(AscW("I"))
                DigIN27Str(12) = CByte(AscW("n"))
                DigIN27Str(13) = CByte(AscW("p"))
                DigIN27Str(14) = CByte(AscW("u"))
                DigIN27Str(15) = CByte(AscW("t"))
                DigIN27Str(16) = CByte(AscW("-"))
                DigIN27Str(17) = CByte(AscW("2"))
                DigIN27Str(18) = CByte(AscW("7"))
                DigIN27Str(19) = CByte(AscW(" "))
                DigIN27Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN28Str(0) = CByte(AscW(" "))
                DigIN28Str(1) = CByte(AscW(" "))
                DigIN28Str(2) = CByte(AscW(" "))
                DigIN28Str(3) = CByte(AscW("D"))
                DigIN28Str(4) = CByte(AscW("i"))
                DigIN28Str(5) = CByte(AscW("g"))
                DigIN28Str(6) = CByte(AscW("i"))
                DigIN28Str(7) = CByte(AscW("t"))
                DigIN28Str(8) = CByte(AscW("a"))
                DigIN28Str(9) = CByte(AscW("l"))
                DigIN28Str(10) = CByte(AscW(" "))
                DigIN28Str(11) = CByte(AscW("I"))
                DigIN28Str(12) = CByte(AscW("n"))
                DigIN28Str(13) = CByte(AscW("p"))
                DigIN28Str(14) = CByte(AscW("u"))
                DigIN28Str(15) = CByte(AscW("t"))
                DigIN28Str(16) = CByte(AscW("-"))
                DigIN28Str(17) = CByte(AscW("2"))
                DigIN28Str(18) = CByte(AscW("8"))
                DigIN28Str(19) = CByte(AscW(" "))
                DigIN28Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN29Str(0) = CByte(AscW(" "))
                DigIN29Str(1) = CByte(AscW(" "))
                DigIN29Str(2) = CByte(AscW(" "))
                DigIN29Str(3) = CByte(AscW("D"))
                DigIN29Str(4) = CByte(AscW("i"))
                DigIN29Str(5) = CByte(AscW("g"))
                DigIN29Str(6) = CByte(AscW("i"))
                DigIN29Str(7) = CByte(AscW("t"))
                DigIN29Str(8) = CByte(AscW("a"))
                DigIN29Str(9) = CByte(AscW("l"))
                DigIN29Str(10) = CByte(AscW(" "))
                DigIN29Str(11) = CByte(AscW("I"))
                DigIN29Str(12) = CByte(AscW("n"))
                DigIN29Str(13) = CByte(AscW("p"))
                DigIN29Str(14) = CByte(AscW("u"))
                DigIN29Str(15) = CByte(AscW("t"))
                DigIN29Str(16) = CByte(AscW("-"))
                DigIN29Str(17) = CByte(AscW("2"))
                DigIN29Str(18) = CByte(AscW("9"))
                DigIN29Str(19) = CByte(AscW(" "))
                ' Input 29 is the last label in this structure whose tens digit is 2; the next
                ' block moves index 17 to 3.
                DigIN29Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN30Str(0) = CByte(AscW(" "))
                DigIN30Str(1) = CByte(AscW(" "))
                DigIN30Str(2) = CByte(AscW(" "))
                DigIN30Str(3) = CByte(AscW("D"))
                DigIN30Str(4) = CByte(AscW("i"))
                DigIN30Str(5) = CByte(AscW("g"))
                DigIN30Str(6) = CByte(AscW("i"))
                DigIN30Str(7) = CByte(AscW("t"))
                DigIN30Str(8) = CByte(AscW("a"))
                DigIN30Str(9) = CByte(AscW("l"))
                DigIN30Str(10) = CByte(AscW(" "))
                DigIN30Str(11) = CByte(AscW("I"))
                DigIN30Str(12) = CByte(AscW("n"))
                DigIN30Str(13) = CByte(AscW("p"))
                DigIN30Str(14) = CByte(AscW("u"))
                DigIN30Str(15) = CByte(AscW("t"))
                DigIN30Str(16) = CByte(AscW("-"))
                ' At input 30 both digit slots change together: index 17 becomes 3 and index 18
                ' wraps to 0.
                DigIN30Str(17) = CByte(AscW("3"))
                DigIN30Str(18) = CByte(AscW("0"))
                DigIN30Str(19) = CByte(AscW(" "))
                DigIN30Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN31Str(0) = CByte(AscW(" "))
                DigIN31Str(1) = CByte(AscW(" "))
                DigIN31Str(2) = CByte(AscW(" "))
                DigIN31Str(3) = CByte(AscW("D"))
                DigIN31Str(4) = CByte(AscW("i"))
                DigIN31Str(5) = CByte(AscW("g"))
                DigIN31Str(6) = CByte(AscW("i"))
                DigIN31Str(7) = CByte(AscW("t"))
                DigIN31Str(8) = CByte(AscW("a"))
                DigIN31Str(9) = CByte(AscW("l"))
                DigIN31Str(10) = CByte(AscW(" "))
                DigIN31Str(11) = CByte(AscW("I"))
                DigIN31Str(12) = CByte(AscW("n"))
                DigIN31Str(13) = CByte(AscW("p"))
                DigIN31Str(14) = CByte(AscW("u"))
                DigIN31Str(15) = CByte(AscW("t"))
                DigIN31Str(16) = CByte(AscW("-"))
                DigIN31Str(17) = CByte(AscW("3"))
                DigIN31Str(18) = CByte(AscW("1"))
                DigIN31Str(19) = CByte(AscW(" "))
                DigIN31Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN32Str(0) = CByte(AscW(" "))
                DigIN32Str(1) = CByte(AscW(" "))
                DigIN32Str(2) = CByte(AscW(" "))
                DigIN32Str(3) = CByte(AscW("D"))
                DigIN32Str(4) = CByte(AscW("i"))
                DigIN32Str(5) = CByte(AscW("g"))
                DigIN32Str(6) = CByte(AscW("i"))
                DigIN32Str(7) = CByte(AscW("t"))
                DigIN32Str(8) = CByte(AscW("a"))
                DigIN32Str(9) = CByte(AscW("l"))
                DigIN32Str(10) = CByte(AscW(" "))
                DigIN32Str(11) = CByte(AscW("I"))
                DigIN32Str(12) = CByte(AscW("n"))
                DigIN32Str(13) = CByte(AscW("p"))
                DigIN32Str(14) = CByte(AscW("u"))
                DigIN32Str(15) = CByte(AscW("t"))
                DigIN32Str(16) = CByte(AscW("-"))
                DigIN32Str(17) = CByte(AscW("3"))
                DigIN32Str(18) = CByte(AscW("2"))
                DigIN32Str(19) = CByte(AscW(" "))
                DigIN32Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN33Str(0) = CByte(AscW(" "))
                DigIN33Str(1) = CByte(AscW(" "))
                DigIN33Str(2) = CByte(AscW(" "))
                DigIN33Str(3) = CByte(AscW("D"))
                DigIN33Str(4) = CByte(AscW("i"))
                DigIN33Str(5) = CByte(AscW("g"))
                DigIN33Str(6) = CByte(AscW("i"))
                DigIN33Str(7) = CByte(AscW("t"))
                DigIN33Str(8) = CByte(AscW("a"))
                DigIN33Str(9) = CByte(AscW("l"))
                DigIN33Str(10) = CByte(AscW(" "))
                DigIN33Str(11) = CByte(AscW("I"))
                DigIN33Str(12) = CByte(AscW("n"))
                DigIN33Str(13) = CByte(AscW("p"))
                DigIN33Str(14) = CByte(AscW("u"))
                DigIN33Str(15) = CByte(AscW("t"))
                DigIN33Str(16) = CByte(AscW("-"))
                DigIN33Str(17) = CByte(AscW("3"))
                DigIN33Str(18) = CByte(AscW("3"))
                DigIN33Str(19) = CByte(AscW(" "))
                DigIN33Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN34Str(0) = CByte(AscW(" "))
                DigIN34Str(1) = CByte(AscW(" "))
                DigIN34Str(2) = CByte(AscW(" "))
                DigIN34Str(3) = CByte(AscW("D"))
                DigIN34Str(4) = CByte(AscW("i"))
                DigIN34Str(5) = CByte(AscW("g"))
                DigIN34Str(6) = CByte(AscW("i"))
                DigIN34Str(7) = CByte(AscW("t"))
                DigIN34Str(8) = CByte(AscW("a"))
                DigIN34Str(9) = CByte(AscW("l"))
                DigIN34Str(10) = CByte(AscW(" "))
                DigIN34Str(11) = CByte(AscW("I"))
                DigIN34Str(12) = CByte(AscW("n"))
                DigIN34Str(13) = CByte(AscW("p"))
                DigIN34Str(14) = CByte(AscW("u"))
                DigIN34Str(15) = CByte(AscW("t"))
                DigIN34Str(16) = CByte(AscW("-"))
                DigIN34Str(17) = CByte(AscW("3"))
                DigIN34Str(18) = CByte(AscW("4"))
                DigIN34Str(19) = CByte(AscW(" "))
                DigIN34Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN35Str(0) = CByte(AscW(" "))
                DigIN35Str(1) = CByte(AscW(" "))
                DigIN35Str(2) = CByte(AscW(" "))
                DigIN35Str(3) = CByte(AscW("D"))
                DigIN35Str(4) = CByte(AscW("i"))
                DigIN35Str(5) = CByte(AscW("g"))
                DigIN35Str(6) = CByte(AscW("i"))
                DigIN35Str(7) = CByte(AscW("t"))
                DigIN35Str(8) = CByte(AscW("a"))
                DigIN35Str(9) = CByte(AscW("l"))
                DigIN35Str(10) = CByte(AscW(" "))
                DigIN35Str(11) = CByte(AscW("I"))
                DigIN35Str(12) = CByte(AscW("n"))
                DigIN35Str(13) = CByte(AscW("p"))
                DigIN35Str(14) = CByte(AscW("u"))
                DigIN35Str(15) = CByte(AscW("t"))
                DigIN35Str(16) = CByte(AscW("-"))
                DigIN35Str(17) = CByte(AscW("3"))
                DigIN35Str(18) = CByte(AscW("5"))
                DigIN35Str(19) = CByte(AscW(" "))
                DigIN35Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN36Str(0) = CByte(AscW(" "))
                DigIN36Str(1) = CByte(AscW(" "))
                DigIN36Str(2) = CByte(AscW(" "))
                DigIN36Str(3) = CByte(AscW("D"))
                DigIN36Str(4) = CByte(AscW("i"))
                DigIN36Str(5) = CByte(AscW("g"))
                DigIN36Str(6) = CByte(AscW("i"))
                DigIN36Str(7) = CByte(AscW("t"))
                DigIN36Str(8) = CByte(AscW("a"))
                DigIN36Str(9) = CByte(AscW("l"))
                DigIN36Str(10) = CByte(AscW(" "))
                DigIN36Str(11) = CByte(AscW("I"))
                DigIN36Str(12) = CByte(AscW("n"))
                DigIN36Str(13) = CByte(AscW("p"))
                DigIN36Str(14) = CByte(AscW("u"))
                DigIN36Str(15) = CByte(AscW("t"))
                DigIN36Str(16) = CByte(AscW("-"))
                DigIN36Str(17) = CByte(AscW("3"))
                DigIN36Str(18) = CByte(AscW("6"))
                DigIN36Str(19) = CByte(AscW(" "))
                ' Last write of the default branch; every one of the 21 indices in each of the
                ' twelve arrays has now been set, so no default label keeps a zero byte.
                DigIN36Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
            Else 'Default values are NOT required
                '--------------------------------------------------- Nothing to DO
            End If
        End Sub
    End Structure
#End Region

#Region "Input Parameters 4"

    'Input Parameters structure
    Public Structure InStrPrm4Strctr

        '************************* STRUCTURE ELEMENTS *****************************
        Public BlockInitMark As UShort
        ''' <summary>
        ''' The checksum is a UShort, range 0 to 65535; the constructor sets it to zero and nothing
        ''' in this structure recomputes it when the arrays change.
        ''' </summary>
        Public BlockChckSum As UShort
        '=========================== DI PROPERTY ====================
        '--------------------------------------------------------
        Public DigIN37Str As Byte()
        ''' <summary>
        ''' Label buffers for inputs 37 to 44 continue the numbering of the twelve labels in the
        ''' previous block; the constructor sizes each to 21 bytes.
        ''' </summary>
        Public DigIN38Str As Byte()
        Public DigIN39Str As Byte()
        Public DigIN40Str As Byte()
        Public DigIN41Str As Byte()
        Public DigIN42Str As Byte()
        Public DigIN43Str As Byte()
        ''' <summary>
        ''' DigIN44Str is the last of eight label fields in this block, against twelve in the
        ''' previous one.
        ''' </summary>
        Public DigIN44Str As Byte()
        '--------------------------------------------------------
        '----------------------- Network 
        Public DNSIpConfAddress As Byte()
        ''' <summary>
        ''' The four network text fields share the 21-byte width of the labels, so any host name,
        ''' domain or credential text longer than 21 characters cannot be stored whole.
        ''' </summary>
        Public DNSMmbrshpAddress As Byte()
        Public DNSDomainName As Byte()
        ''' <summary>
        ''' One buffer holds both a user name and a password; in the default value a colon at a
        ''' fixed index separates the two parts.
        ''' </summary>
        Public DNSUsrNmPassWord As Byte()
        '--------------------------------------------------------


        '************************* STRUCTURE INITIALIZATION **********************
        Public Sub New(ByVal DefParam As Boolean)

            ' Same header marker as the previous block, written before any array is allocated.
            BlockInitMark = &HAAAA
            ' The checksum starts at zero for both DefParam values; writing the default text below
            ' does not update it.
            BlockChckSum = 0

            '------------------------------------------------------
            DigIN37Str = New Byte(20) {}  'Array length is 21
            ' The eight label arrays are allocated unconditionally, so New(False) yields
            ' zero-filled but non-null arrays here too.
            DigIN38Str = New Byte(20) {}  'Array length is 21
            DigIN39Str = New Byte(20) {}  'Array length is 21
            DigIN40Str = New Byte(20) {}  'Array length is 21
            DigIN41Str = New Byte(20) {}  'Array length is 21
            DigIN42Str = New Byte(20) {}  'Array length is 21
            DigIN43Str = New Byte(20) {}  'Array length is 21
            DigIN44Str = New Byte(20) {}  'Array length is 21

            'Network Parameters
            DNSIpConfAddress = New Byte(20) {}  'Array length is 21
            ' The network arrays are allocated next to the labels and before the DefParam test, so
            ' after this constructor both groups are always present.
            DNSMmbrshpAddress = New Byte(20) {}  'Array length is 21
            DNSDomainName = New Byte(20) {}  'Array length is 21
            ' The credential buffer gets the same 21 bytes as the host-name fields, so name,
            ' separator and password together must fit that width.
            DNSUsrNmPassWord = New Byte(20) {}  'Array length is 21

            '------------------------------------------------------

            If DefParam = True Then
                '--------------------------------------------------------
                DigIN37Str(0) = CByte(AscW(" "))
                ' Inputs 37 to 44 use the same layout as inputs 25 to 36: three spaces, Digital
                ' Input-, two digits at indices 17 and 18, two trailing spaces.
                DigIN37Str(1) = CByte(AscW(" "))
                DigIN37Str(2) = CByte(AscW(" "))
                DigIN37Str(3) = CByte(AscW("D"))
                DigIN37Str(4) = CByte(AscW("i"))
                DigIN37Str(5) = CByte(AscW("g"))
                DigIN37Str(6) = CByte(AscW("i"))
                DigIN37Str(7) = CByte(AscW("t"))
                DigIN37Str(8) = CByte(AscW("a"))
                DigIN37Str(9) = CByte(AscW("l"))
                DigIN37Str(10) = CByte(AscW(" "))
                DigIN37Str(11) = CByte(AscW("I"))
                DigIN37Str(12) = CByte(AscW("n"))
                DigIN37Str(13) = CByte(AscW("p"))
                DigIN37Str(14) = CByte(AscW("u"))
                DigIN37Str(15) = CByte(AscW("t"))
                DigIN37Str(16) = CByte(AscW("-"))
                DigIN37Str(17) = CByte(AscW("3"))
                ' For input 37 index 17 holds 3 and index 18 holds 7.
                DigIN37Str(18) = CByte(AscW("7"))
                DigIN37Str(19) = CByte(AscW(" "))
                DigIN37Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN38Str(0) = CByte(AscW(" "))
                DigIN38Str(1) = CByte(AscW(" "))
                DigIN38Str(2) = CByte(AscW(" "))
                DigIN38Str(3) = CByte(AscW("D"))
                DigIN38Str(4) = CByte(AscW("i"))
                DigIN38Str(5) = CByte(AscW("g"))
                DigIN38Str(6) = CByte(AscW("i"))
                DigIN38Str(7) = CByte(AscW("t"))
                DigIN38Str(8) = CByte(AscW("a"))
                DigIN38Str(9) = CByte(AscW("l"))
                DigIN38Str(10) = CByte(AscW(" "))
                DigIN38Str(11) = CByte(AscW("I"))
                DigIN38Str(12) = CByte(AscW("n"))
                DigIN38Str(13) = CByte(AscW("p"))
                DigIN38Str(14) = CByte(AscW("u"))
                DigIN38Str(15) = CByte(AscW("t"))
                DigIN38Str(16) = CByte(AscW("-"))
                DigIN38Str(17) = CByte(AscW("3"))
                DigIN38Str(18) = CByte(AscW("8"))
                DigIN38Str(19) = CByte(AscW(" "))
                DigIN38Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN39Str(0) = CByte(AscW(" "))
                DigIN39Str(1) = CByte(AscW(" "))
                DigIN39Str(2) = CByte(AscW(" "))
                DigIN39Str(3) = CByte(AscW("D"))
                DigIN39Str(4) = CByte(AscW("i"))
                DigIN39Str(5) = CByte(AscW("g"))
                DigIN39Str(6) = CByte(AscW("i"))
                DigIN39Str(7) = CByte(AscW("t"))
                DigIN39Str(8) = CByte(AscW("a"))
                DigIN39Str(9) = CByte(AscW("l"))
                DigIN39Str(10) = CByte(AscW(" "))
                DigIN39Str(11) = CByte(AscW("I"))
                DigIN39Str(12) = CByte(AscW("n"))
                DigIN39Str(13) = CByte(AscW("p"))
                DigIN39Str(14) = CByte(AscW("u"))
                DigIN39Str(15) = CByte(AscW("t"))
                DigIN39Str(16) = CByte(AscW("-"))
                DigIN39Str(17) = CByte(AscW("3"))
                DigIN39Str(18) = CByte(AscW("9"))
                DigIN39Str(19) = CByte(AscW(" "))
                DigIN39Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN40Str(0) = CByte(AscW(" "))
                DigIN40Str(1) = CByte(AscW(" "))
                DigIN40Str(2) = CByte(AscW(" "))
                DigIN40Str(3) = CByte(AscW("D"))
                DigIN40Str(4) = CByte(AscW("i"))
                DigIN40Str(5) = CByte(AscW("g"))
                DigIN40Str(6) = CByte(AscW("i"))
                DigIN40Str(7) = CByte(AscW("t"))
                DigIN40Str(8) = CByte(AscW("a"))
                DigIN40Str(9) = CByte(AscW("l"))
                DigIN40Str(10) = CByte(AscW(" "))
                DigIN40Str(11) = CByte(AscW("I"))
                DigIN40Str(12) = CByte(AscW("n"))
                DigIN40Str(13) = CByte(AscW("p"))
                DigIN40Str(14) = CByte(AscW("u"))
                DigIN40Str(15) = CByte(AscW("t"))
                DigIN40Str(16) = CByte(AscW("-"))
                ' Input 40 is where the tens digit in this block turns from 3 to 4 and the units
                ' digit wraps to 0.
                DigIN40Str(17) = CByte(AscW("4"))
                DigIN40Str(18) = CByte(AscW("0"))
                DigIN40Str(19) = CByte(AscW(" "))
                DigIN40Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN41Str(0) = CByte(AscW(" "))
                DigIN41Str(1) = CByte(AscW(" "))
                DigIN41Str(2) = CByte(AscW(" "))
                DigIN41Str(3) = CByte(AscW("D"))
                DigIN41Str(4) = CByte(AscW("i"))
                DigIN41Str(5) = CByte(AscW("g"))
                DigIN41Str(6) = CByte(AscW("i"))
                DigIN41Str(7) = CByte(AscW("t"))
                DigIN41Str(8) = CByte(AscW("a"))
                DigIN41Str(9) = CByte(AscW("l"))
                DigIN41Str(10) = CByte(AscW(" "))
                DigIN41Str(11) = CByte(AscW("I"))
                DigIN41Str(12) = CByte(AscW("n"))
                DigIN41Str(13) = CByte(AscW("p"))
                DigIN41Str(14) = CByte(AscW("u"))
                DigIN41Str(15) = CByte(AscW("t"))
                DigIN41Str(16) = CByte(AscW("-"))
                DigIN41Str(17) = CByte(AscW("4"))
                DigIN41Str(18) = CByte(AscW("1"))
                DigIN41Str(19) = CByte(AscW(" "))
                DigIN41Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN42Str(0) = CByte(AscW(" "))
                DigIN42Str(1) = CByte(AscW(" "))
                DigIN42Str(2) = CByte(AscW(" "))
                DigIN42Str(3) = CByte(AscW("D"))
                DigIN42Str(4) = CByte(AscW("i"))
                DigIN42Str(5) = CByte(AscW("g"))
                DigIN42Str(6) = CByte(AscW("i"))
                DigIN42Str(7) = CByte(AscW("t"))
                DigIN42Str(8) = CByte(AscW("a"))
                DigIN42Str(9) = CByte(AscW("l"))
                DigIN42Str(10) = CByte(AscW(" "))
                DigIN42Str(11) = CByte(AscW("I"))
                DigIN42Str(12) = CByte(AscW("n"))
                DigIN42Str(13) = CByte(AscW("p"))
                DigIN42Str(14) = CByte(AscW("u"))
                DigIN42Str(15) = CByte(AscW("t"))
                DigIN42Str(16) = CByte(AscW("-"))
                DigIN42Str(17) = CByte(AscW("4"))
                DigIN42Str(18) = CByte(AscW("2"))
                DigIN42Str(19) = CByte(AscW(" "))
                DigIN42Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN43Str(0) = CByte(AscW(" "))
                DigIN43Str(1) = CByte(AscW(" "))
                DigIN43Str(2) = CByte(AscW(" "))
                DigIN43Str(3) = CByte(AscW("D"))
                DigIN43Str(4) = CByte(AscW("i"))
                DigIN43Str(5) = CByte(AscW("g"))
                DigIN43Str(6) = CByte(AscW("i"))
                DigIN43Str(7) = CByte(AscW("t"))
                DigIN43Str(8) = CByte(AscW("a"))
                DigIN43Str(9) = CByte(AscW("l"))
                DigIN43Str(10) = CByte(AscW(" "))
                DigIN43Str(11) = CByte(AscW("I"))
                DigIN43Str(12) = CByte(AscW("n"))
                DigIN43Str(13) = CByte(AscW("p"))
                DigIN43Str(14) = CByte(AscW("u"))
                DigIN43Str(15) = CByte(AscW("t"))
                DigIN43Str(16) = CByte(AscW("-"))
                DigIN43Str(17) = CByte(AscW("4"))
                DigIN43Str(18) = CByte(AscW("3"))
                DigIN43Str(19) = CByte(AscW(" "))
                DigIN43Str(20) = CByte(AscW(" "))
                '--------------------------------------------------------
                DigIN44Str(0) = CByte(AscW(" "))
                DigIN44Str(1) = CByte(AscW(" "))
                DigIN44Str(2) = CByte(AscW(" "))
                DigIN44Str(3) = CByte(AscW("D"))
                DigIN44Str(4) = CByte(AscW("i"))
                DigIN44Str(5) = CByte(AscW("g"))
                DigIN44Str(6) = CByte(AscW("i"))
                DigIN44Str(7) = CByte(AscW("t"))
                DigIN44Str(8) = CByte(AscW("a"))
                DigIN44Str(9) = CByte(AscW("l"))
                DigIN44Str(10) = CByte(AscW(" "))
                DigIN44Str(11) = CByte(AscW("I"))
                DigIN44Str(12) = CByte(AscW("n"))
                DigIN44Str(13) = CByte(AscW("p"))
                DigIN44Str(14) = CByte(AscW("u"))
                DigIN44Str(15) = CByte(AscW("t"))
                DigIN44Str(16) = CByte(AscW("-"))
                DigIN44Str(17) = CByte(AscW("4"))
                DigIN44Str(18) = CByte(AscW("4"))
                DigIN44Str(19) = CByte(AscW(" "))
                ' Ends the labels; all 21 indices of each of the eight label arrays have been
                ' written.
                DigIN44Str(20) = CByte(AscW(" "))

                'Set default DNS Parameters
                DNSIpConfAddress(0) = CByte(AscW("c"))
                DNSIpConfAddress(1) = CByte(AscW("h"))
                DNSIpConfAddress(2) = CByte(AscW("e"))
                DNSIpConfAddress(3) = CByte(AscW("c"))
                DNSIpConfAddress(4) = CByte(AscW("k"))
                DNSIpConfAddress(5) = CByte(AscW("i"))
                DNSIpConfAddress(6) = CByte(AscW("p"))
                DNSIpConfAddress(7) = CByte(AscW("."))
                DNSIpConfAddress(8) = CByte(AscW("d"))
                DNSIpConfAddress(9) = CByte(AscW("y"))
                DNSIpConfAddress(10) = CByte(AscW("n"))
                DNSIpConfAddress(11) = CByte(AscW("d"))
                DNSIpConfAddress(12) = CByte(AscW("n"))
                DNSIpConfAddress(13) = CByte(AscW("s"))
                DNSIpConfAddress(14) = CByte(AscW("."))
                DNSIpConfAddress(15) = CByte(AscW("o"))
                DNSIpConfAddress(16) = CByte(AscW("r"))
                DNSIpConfAddress(17) = CByte(AscW("g"))
                ' The trailing spaces are part of the stored value, so these bytes differ from a
                ' bare host name unless the spaces are trimmed before use.
                DNSIpConfAddress(18) = CByte(AscW(" "))
                DNSIpConfAddress(19) = CByte(AscW(" "))
                DNSIpConfAddress(20) = CByte(AscW(" "))

                ' The second host name has the same length, text in indices 0 to 17 and spaces in
                ' 18 to 20, so both host-name fields end their text at the same offset.
                DNSMmbrshpAddress(0) = CByte(AscW("m"))
                DNSMmbrshpAddress(1) = CByte(AscW("e"))
                DNSMmbrshpAddress(2) = CByte(AscW("m"))
                DNSMmbrshpAddress(3) = CByte(AscW("b"))
                DNSMmbrshpAddress(4) = CByte(AscW("e"))
                DNSMmbrshpAddress(5) = CByte(AscW("r"))
                DNSMmbrshpAddress(6) = CByte(AscW("s"))
                DNSMmbrshpAddress(7) = CByte(AscW("."))
                DNSMmbrshpAddress(8) = CByte(AscW("d"))
                DNSMmbrshpAddress(9) = CByte(AscW("y"))
                DNSMmbrshpAddress(10) = CByte(AscW("n"))
                DNSMmbrshpAddress(11) = CByte(AscW("d"))
                DNSMmbrshpAddress(12) = CByte(AscW("n"))
                DNSMmbrshpAddress(13) = CByte(AscW("s"))
                DNSMmbrshpAddress(14) = CByte(AscW("."))
                DNSMmbrshpAddress(15) = CByte(AscW("o"))
                DNSMmbrshpAddress(16) = CByte(AscW("r"))
                DNSMmbrshpAddress(17) = CByte(AscW("g"))
                DNSMmbrshpAddress(18) = CByte(AscW(" "))
                DNSMmbrshpAddress(19) = CByte(AscW(" "))
                DNSMmbrshpAddress(20) = CByte(AscW(" "))

                ' The default domain text is one byte shorter, indices 0 to 16, and is padded with
                ' four spaces at 17 to 20.
                DNSDomainName(0) = CByte(AscW("u"))
                DNSDomainName(1) = CByte(AscW("n"))
                DNSDomainName(2) = CByte(AscW("i"))
                DNSDomainName(3) = CByte(AscW("t"))
                DNSDomainName(4) = CByte(AscW("."))
                DNSDomainName(5) = CByte(AscW("d"))
                DNSDomainName(6) = CByte(AscW("d"))
                DNSDomainName(7) = CByte(AscW("n"))
                DNSDomainName(8) = CByte(AscW("s"))
                DNSDomainName(9) = CByte(AscW("."))
                DNSDomainName(10) = CByte(AscW("e"))
                DNSDomainName(11) = CByte(AscW("x"))
                DNSDomainName(12) = CByte(AscW("a"))
                DNSDomainName(13) = CByte(AscW("m"))
                DNSDomainName(14) = CByte(AscW("p"))
                DNSDomainName(15) = CByte(AscW("l"))
                DNSDomainName(16) = CByte(AscW("e"))
                DNSDomainName(17) = CByte(AscW(" "))
                DNSDomainName(18) = CByte(AscW(" "))
                DNSDomainName(19) = CByte(AscW(" "))
                DNSDomainName(20) = CByte(AscW(" "))


                ' In this default the name part is seven letters at indices 0 to 6, padded with
                ' spaces so the separator lands at index 10.
                DNSUsrNmPassWord(0) = CByte(AscW("a"))
                DNSUsrNmPassWord(1) = CByte(AscW("b"))
                DNSUsrNmPassWord(2) = CByte(AscW("c"))
                DNSUsrNmPassWord(3) = CByte(AscW("d"))
                DNSUsrNmPassWord(4) = CByte(AscW("e"))
                DNSUsrNmPassWord(5) = CByte(AscW("f"))
                DNSUsrNmPassWord(6) = CByte(AscW("g"))
                ' Indices 7 to 9 pad the name part itself, so the padding sits before the colon
                ' rather than only at the end of the buffer.
                DNSUsrNmPassWord(7) = CByte(AscW(" "))
                DNSUsrNmPassWord(8) = CByte(AscW(" "))
                DNSUsrNmPassWord(9) = CByte(AscW(" "))
                ' The colon at index 10 splits the buffer into a ten-byte name part at indices 0
                ' to 9 and a password part from index 11; here the password part is eight digits
                ' at 11 to 18.
                DNSUsrNmPassWord(10) = CByte(AscW(":"))
                DNSUsrNmPassWord(11) = CByte(AscW("1"))
                DNSUsrNmPassWord(12) = CByte(AscW("2"))
                DNSUsrNmPassWord(13) = CByte(AscW("3"))
                DNSUsrNmPassWord(14) = CByte(AscW("4"))
                DNSUsrNmPassWord(15) = CByte(AscW("5"))
                DNSUsrNmPassWord(16) = CByte(AscW("6"))
                DNSUsrNmPassWord(17) = CByte(AscW("7"))
                DNSUsrNmPassWord(18) = CByte(AscW("8"))
                DNSUsrNmPassWord(19) = CByte(AscW(" "))
                ' The last byte is padding; no zero terminator is written anywhere in these
                ' defaults.
                DNSUsrNmPassWord(20) = CByte(AscW(" "))


                '--------------------------------------------------------
            Else 'Default values are NOT required
                '--------------------------------------------------- Nothing to DO
            End If
        End Sub
    End Structure
#End Region

#Region "SNMP Parameters"
    'SNMP general Parameters
    '=============================================================
    Partial Public Structure SnmpPrmStrctr

        '************************* STRUCTURE ELEMENTS *****************************
        Public BlockInitMark As UShort
        ''' <summary>
        ''' Both header values are UShort, like those of the input blocks; a default-initialized
        ''' instance holds zero in both, not the marker value the input-block constructors write.
        ''' </summary>
        Public BlockChckSum As UShort
        '=============================================================
        Public BitParam0 As Byte()
        ''' <summary>
        ''' BitParam0 and BitParam1 are byte arrays rather than single flag values; like every array
        ''' field here they are Nothing in a default instance, and indexing one before it is
        ''' allocated throws a NullReferenceException.
        ''' </summary>
        Public BitParam1 As Byte()
        '=============================================================
        Public AuthPass As Byte()
        ''' <summary>
        ''' The authentication and privacy passwords, user name and context name carry the values
        ''' SNMPv3 uses for user-based security and context selection, held as raw bytes.
        ''' </summary>
        Public PrivacyPass As Byte()
        Public UserName As Byte()
        Public ContextName As Byte()
        ''' <summary>
        ''' There are three community fields, a general one, one for writes and one for traps, so
        ''' each of those SNMPv1 and v2c uses can carry its own value.
        ''' </summary>
        Public CommunityPass As Byte()
        Public CommunityWritePass As Byte()
        Public CommunityTrapPass As Byte()
        ''' <summary>
        ''' System name, description, contact and location correspond to the standard SNMP system
        ''' group values; contact and location each have a second buffer, SystemContact1 and
        ''' SystemLocation1.
        ''' </summary>
        Public SystemName As Byte()
        Public SystemDescription As Byte()
        Public SystemContact As Byte()
        Public SystemContact1 As Byte()
        Public SystemLocation As Byte()
        Public SystemLocation1 As Byte()

        ''' <summary>
        ''' Four trap destination fields, each a byte array; the structure fixes neither their
        ''' length nor whether they hold address text or raw address bytes.
        ''' </summary>
        Public TrapDestIP1 As Byte()
        Public TrapDestIP2 As Byte()
        Public TrapDestIP3 As Byte()
        Public TrapDestIP4 As Byte()

    End Structure
#End Region

#End Region

End Class
End Namespace
