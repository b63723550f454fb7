' Declares fixed-size configuration blocks as structures of byte and unsigned-integer arrays, each
' headed by a BlockInitMark and BlockChckSum pair. Each constructor taking DefParam first
' allocates every array at its fixed length and zeroes the scalar fields. Only when DefParam is
' True does it then write default contents: byte-coded text, four-byte address values and numbered
' register defaults. The blocks share no state, and their constructors need no particular call
' order. Because these are value types that hold arrays, copying a block into another variable
' shares the same arrays, so writing an element through either copy changes both.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class ConfigStrctr

#Region "Structures"

    '*************************** Non user parameters ************************

    '*************************  MAIN BOARD START  ****************************
    '*************************  MAIN BOARD START  ****************************

    Partial Public Structure Snd67PrmStrctr
        '********************* Sensor 6 Parameters *******************

        'Po2

        'TYPE 3 - Off
        '********************************* Sensor 7 Parameters ****************************

        'Mech Seal

        Sub New(ByVal DefParam As Boolean)
            ' Each constructor in this file sets the mark to the same constant, 43690, before
            ' anything else, so every freshly built block starts with an identical header value
            ' whatever DefParam is.
            Me.BlockInitMark = 43690
            ' The checksum starts at zero, and nothing in this constructor computes it, so a new
            ' block carries zero here until other code fills it in.
            Me.BlockChckSum = 00
            Me.Snd6TypParam = 0
            Me.Snd6LowAlrmLim = 0
            Me.Snd6LowWarnLim = 0
            Me.Snd6HighAlrmLim = 0
            Me.Snd6HighWarnLim = 0
            ' The VB bound 31 is the last index, so the table holds 32 Short entries at indexes 0
            ' through 31, and the default branch writes each of them.
            Me.Snd6Table = New Short(31) {}
            ' Text is kept in fixed-length byte buffers rather than strings: 16 bytes for the name
            ' and 18 for each alarm text. Code that copies a string in must pad or cut it to
            ' exactly these lengths to stay within indexes 0..15 and 0..17.
            Me.Snd6NameStr = New Byte(15) {}
            Me.Snd6LowAlrmStr = New Byte(17) {}
            Me.Snd6HighAlrmStr = New Byte(17) {}
            ' Sensor 7 uses the same layout and sizes as sensor 6: four limits, a 32-entry table,
            ' a 16-byte name and two 18-byte alarm texts.
            Me.Snd7TypParam = 0
            Me.Snd7LowAlrmLim = 0
            Me.Snd7LowWarnLim = 0
            Me.Snd7HighAlrmLim = 0
            Me.Snd7HighWarnLim = 0
            Me.Snd7Table = New Short(31) {}
            Me.Snd7NameStr = New Byte(15) {}
            Me.Snd7LowAlrmStr = New Byte(17) {}
            Me.Snd7HighAlrmStr = New Byte(17) {}

            ' With DefParam False the block ends here, with zero scalars, zero tables and all-zero
            ' text bytes. The True branch also leaves every numeric field and table entry at zero,
            ' so the only difference between the two cases is the content of the six byte strings.
            If DefParam Then

                Me.Snd6TypParam = 0
                Me.Snd6LowAlrmLim = 0
                Me.Snd6LowWarnLim = 0
                Me.Snd6HighAlrmLim = 0
                Me.Snd6HighWarnLim = 0
                ' Each of the 32 table entries is written by its own line. If the bound above is
                ' ever lowered, the last writes throw IndexOutOfRangeException. If it is raised,
                ' the extra entries are simply left at their allocated zero.
                Me.Snd6Table(0) = 0
                Me.Snd6Table(1) = 0
                Me.Snd6Table(2) = 0
                Me.Snd6Table(3) = 0
                Me.Snd6Table(4) = 0
                Me.Snd6Table(5) = 0
                Me.Snd6Table(6) = 0
                Me.Snd6Table(7) = 0
                Me.Snd6Table(8) = 0
                Me.Snd6Table(9) = 0
                Me.Snd6Table(10) = 0
                Me.Snd6Table(11) = 0
                Me.Snd6Table(12) = 0
                Me.Snd6Table(13) = 0
                Me.Snd6Table(14) = 0
                Me.Snd6Table(15) = 0
                Me.Snd6Table(16) = 0
                Me.Snd6Table(17) = 0
                Me.Snd6Table(18) = 0
                Me.Snd6Table(19) = 0
                Me.Snd6Table(20) = 0
                Me.Snd6Table(21) = 0
                Me.Snd6Table(22) = 0
                Me.Snd6Table(23) = 0
                Me.Snd6Table(24) = 0
                Me.Snd6Table(25) = 0
                Me.Snd6Table(26) = 0
                Me.Snd6Table(27) = 0
                Me.Snd6Table(28) = 0
                Me.Snd6Table(29) = 0
                Me.Snd6Table(30) = 0
                Me.Snd6Table(31) = 0
                ' The default name fills all 16 positions with padding bytes instead of ending
                ' early, so keep exactly 16 writes here when editing the default.
                Me.Snd6NameStr(0) = &H20
                Me.Snd6NameStr(1) = &H20
                Me.Snd6NameStr(2) = &H20
                Me.Snd6NameStr(3) = &H20
                Me.Snd6NameStr(4) = &H53
                Me.Snd6NameStr(5) = &H45
                Me.Snd6NameStr(6) = &H4E
                Me.Snd6NameStr(7) = &H44
                Me.Snd6NameStr(8) = &H45
                Me.Snd6NameStr(9) = &H52
                Me.Snd6NameStr(10) = &H2D
                ' Index 11 of the name is where the sensor 6 and sensor 7 defaults differ; the
                ' Snd7 name has a different byte at this same position and is otherwise identical.
                Me.Snd6NameStr(11) = &H37
                Me.Snd6NameStr(12) = &H20
                Me.Snd6NameStr(13) = &H20
                Me.Snd6NameStr(14) = &H20
                Me.Snd6NameStr(15) = &H20
                ' The low and high alarm defaults each fill all 18 bytes. They hold the same bytes
                ' at indexes 4 through 17 and differ only at indexes 0 to 3, so a change to the
                ' shared tail must be made in both arrays to keep them matched.
                Me.Snd6LowAlrmStr(0) = &H20
                Me.Snd6LowAlrmStr(1) = &H4C
                Me.Snd6LowAlrmStr(2) = &H4F
                Me.Snd6LowAlrmStr(3) = &H57
                Me.Snd6LowAlrmStr(4) = &H20
                Me.Snd6LowAlrmStr(5) = &H53
                Me.Snd6LowAlrmStr(6) = &H45
                Me.Snd6LowAlrmStr(7) = &H4E
                Me.Snd6LowAlrmStr(8) = &H44
                Me.Snd6LowAlrmStr(9) = &H45
                Me.Snd6LowAlrmStr(10) = &H52
                Me.Snd6LowAlrmStr(11) = &H2D
                ' Index 12 of each alarm text carries the same per-sensor byte as index 11 of the
                ' name; the Snd7 alarm texts use a different value here.
                Me.Snd6LowAlrmStr(12) = &H37
                Me.Snd6LowAlrmStr(13) = &H20
                Me.Snd6LowAlrmStr(14) = &H41
                Me.Snd6LowAlrmStr(15) = &H4C
                Me.Snd6LowAlrmStr(16) = &H4D
                Me.Snd6LowAlrmStr(17) = &H2E
                Me.Snd6HighAlrmStr(0) = &H48
                Me.Snd6HighAlrmStr(1) = &H49
                Me.Snd6HighAlrmStr(2) = &H47
                Me.Snd6HighAlrmStr(3) = &H48
                Me.Snd6HighAlrmStr(4) = &H20
                Me.Snd6HighAlrmStr(5) = &H53
                Me.Snd6HighAlrmStr(6) = &H45
                Me.Snd6HighAlrmStr(7) = &H4E
                Me.Snd6HighAlrmStr(8) = &H44
                Me.Snd6HighAlrmStr(9) = &H45
                Me.Snd6HighAlrmStr(10) = &H52
                Me.Snd6HighAlrmStr(11) = &H2D
                Me.Snd6HighAlrmStr(12) = &H37
                Me.Snd6HighAlrmStr(13) = &H20
                Me.Snd6HighAlrmStr(14) = &H41
                Me.Snd6HighAlrmStr(15) = &H4C
                Me.Snd6HighAlrmStr(16) = &H4D
                Me.Snd6HighAlrmStr(17) = &H2E

                ' The sensor 7 defaults repeat the sensor 6 pattern field for field: zero limits,
                ' a zero table and padded text buffers.
                Me.Snd7TypParam = 0
                Me.Snd7LowAlrmLim = 0
                Me.Snd7LowWarnLim = 0
                Me.Snd7HighAlrmLim = 0
                Me.Snd7HighWarnLim = 0
                ' As with Snd6Table, all 32 entries get explicit writes whose count must track the
                ' bound of 31 set above.
                Me.Snd7Table(0) = 0
                Me.Snd7Table(1) = 0
                Me.Snd7Table(2) = 0
                Me.Snd7Table(3) = 0
                Me.Snd7Table(4) = 0
                Me.Snd7Table(5) = 0
                Me.Snd7Table(6) = 0
                Me.Snd7Table(7) = 0
                Me.Snd7Table(8) = 0
                Me.Snd7Table(9) = 0
                Me.Snd7Table(10) = 0
                Me.Snd7Table(11) = 0
                Me.Snd7Table(12) = 0
                Me.Snd7Table(13) = 0
                Me.Snd7Table(14) = 0
                Me.Snd7Table(15) = 0
                Me.Snd7Table(16) = 0
                Me.Snd7Table(17) = 0
                Me.Snd7Table(18) = 0
                Me.Snd7Table(19) = 0
                Me.Snd7Table(20) = 0
                Me.Snd7Table(21) = 0
                Me.Snd7Table(22) = 0
                Me.Snd7Table(23) = 0
                Me.Snd7Table(24) = 0
                Me.Snd7Table(25) = 0
                Me.Snd7Table(26) = 0
                Me.Snd7Table(27) = 0
                Me.Snd7Table(28) = 0
                Me.Snd7Table(29) = 0
                Me.Snd7Table(30) = 0
                Me.Snd7Table(31) = 0
                Me.Snd7NameStr(0) = &H20
                Me.Snd7NameStr(1) = &H20
                Me.Snd7NameStr(2) = &H20
                Me.Snd7NameStr(3) = &H20
                Me.Snd7NameStr(4) = &H53
                Me.Snd7NameStr(5) = &H45
                Me.Snd7NameStr(6) = &H4E
                Me.Snd7NameStr(7) = &H44
                Me.Snd7NameStr(8) = &H45
                Me.Snd7NameStr(9) = &H52
                Me.Snd7NameStr(10) = &H2D
                ' This byte and index 12 of both Snd7 alarm texts are the only places where the
                ' sensor 7 text defaults differ from the sensor 6 ones.
                Me.Snd7NameStr(11) = &H38
                Me.Snd7NameStr(12) = &H20
                Me.Snd7NameStr(13) = &H20
                Me.Snd7NameStr(14) = &H20
                Me.Snd7NameStr(15) = &H20
                Me.Snd7LowAlrmStr(0) = &H20
                Me.Snd7LowAlrmStr(1) = &H4C
                Me.Snd7LowAlrmStr(2) = &H4F
                Me.Snd7LowAlrmStr(3) = &H57
                Me.Snd7LowAlrmStr(4) = &H20
                Me.Snd7LowAlrmStr(5) = &H53
                Me.Snd7LowAlrmStr(6) = &H45
                Me.Snd7LowAlrmStr(7) = &H4E
                Me.Snd7LowAlrmStr(8) = &H44
                Me.Snd7LowAlrmStr(9) = &H45
                Me.Snd7LowAlrmStr(10) = &H52
                Me.Snd7LowAlrmStr(11) = &H2D
                Me.Snd7LowAlrmStr(12) = &H38
                Me.Snd7LowAlrmStr(13) = &H20
                Me.Snd7LowAlrmStr(14) = &H41
                Me.Snd7LowAlrmStr(15) = &H4C
                Me.Snd7LowAlrmStr(16) = &H4D
                Me.Snd7LowAlrmStr(17) = &H2E
                Me.Snd7HighAlrmStr(0) = &H48
                Me.Snd7HighAlrmStr(1) = &H49
                Me.Snd7HighAlrmStr(2) = &H47
                Me.Snd7HighAlrmStr(3) = &H48
                Me.Snd7HighAlrmStr(4) = &H20
                Me.Snd7HighAlrmStr(5) = &H53
                Me.Snd7HighAlrmStr(6) = &H45
                Me.Snd7HighAlrmStr(7) = &H4E
                Me.Snd7HighAlrmStr(8) = &H44
                Me.Snd7HighAlrmStr(9) = &H45
                Me.Snd7HighAlrmStr(10) = &H52
                Me.Snd7HighAlrmStr(11) = &H2D
                Me.Snd7HighAlrmStr(12) = &H38
                Me.Snd7HighAlrmStr(13) = &H20
                Me.Snd7HighAlrmStr(14) = &H41
                Me.Snd7HighAlrmStr(15) = &H4C
                Me.Snd7HighAlrmStr(16) = &H4D
                Me.Snd7HighAlrmStr(17) = &H2E
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Holds identifiers, phone numbers, access point settings and four-byte address fields in one
    ''' block. The arrays are allocated only by New(DefParam). A CommPrmStrctr made with the
    ''' implicit parameterless constructor has every array set to Nothing, so indexing one of them
    ''' then throws NullReferenceException.
    ''' </summary>
    Public Structure CommPrmStrctr
        'M18BFAP0 structure variables 
        Dim BlockInitMark As UShort
        ''' <summary>
        ''' Starts at zero in both constructor branches; no code in this structure recomputes it
        ''' after the arrays change.
        ''' </summary>
        Dim BlockChckSum As UShort
        ''' <summary>
        ''' Allocated with bound 21, so the two identifier buffers each hold 22 bytes, and the
        ''' default branch writes all 22 positions of each.
        ''' </summary>
        Dim EngineSiteID() As Byte
        Dim EngineSerialNo() As Byte

        ''' <summary>
        ''' PingAddress is also a 22-byte buffer; the phone-number fields below are 16 bytes each.
        ''' </summary>
        Dim PingAddress() As Byte
        Dim PhoneNumber1() As Byte
        Dim PhoneNumber2() As Byte
        Dim PhoneNumber3() As Byte
        Dim PhoneNumber4() As Byte
        ''' <summary>
        ''' Allocated with bound 20, so this buffer holds 21 bytes, one fewer than the 22-byte
        ''' identifier fields. Any code that handles the text fields by a common length must treat
        ''' this one separately.
        ''' </summary>
        Dim DNSDomainNameExtn() As Byte
        ''' <summary>
        ''' Allocated as 11 bytes and never written in the default branch, so it holds zeros whether
        ''' DefParam is True or False.
        ''' </summary>
        Dim RsrvdByte() As Byte
        Dim APNUserName() As Byte
        Dim APNPassword() As Byte
        Dim APNName() As Byte
        Dim SMSServCenterNo() As Byte

        '*********************************************************************
        '********************** COMMUNICATION PARAMETERS *********************
        '*********************************************************************
        Dim NetworkIP() As Byte
        Dim GatewayIP() As Byte
        Dim SubnetMask() As Byte
        Dim UserIPNumber1() As Byte
        Dim UserIPNumber2() As Byte
        Dim UserIPNumber3() As Byte

        ''' <summary>
        ''' The two single-byte fields are zeroed both before and inside the default branch, so they
        ''' are zero in every newly built block.
        ''' </summary>
        Dim DummyByte1 As Byte
        Dim DummyByte2 As Byte
        ''' <summary>
        ''' DnsServerIp gets its four bytes like the other address fields but is never written in
        ''' the default branch, so it stays all zero even when DefParam is True.
        ''' </summary>
        Dim DnsServerIp() As Byte
        Dim AnnunciatorIP() As Byte

        ''' <summary>
        ''' Allocation happens unconditionally before the DefParam test. This means even New(False)
        ''' yields a block whose arrays all exist at full length and can be indexed straight away,
        ''' with every byte zero.
        ''' </summary>
        Sub New(ByVal DefParam As Boolean)
            BlockInitMark = 43690
            BlockChckSum = 0
            EngineSiteID = New Byte(21) {}
            EngineSerialNo = New Byte(21) {}
            PingAddress = New Byte(21) {}
            PhoneNumber1 = New Byte(15) {}
            PhoneNumber2 = New Byte(15) {}
            PhoneNumber3 = New Byte(15) {}
            PhoneNumber4 = New Byte(15) {}
            ' Bound 20 gives 21 elements, so the default branch writes indexes 0 through 20;
            ' writing index 21 would throw.
            DNSDomainNameExtn = New Byte(20) {}
            RsrvdByte = New Byte(10) {}
            APNUserName = New Byte(15) {}
            APNPassword = New Byte(15) {}
            APNName = New Byte(15) {}
            SMSServCenterNo = New Byte(15) {}

            NetworkIP = New Byte(3) {}
            GatewayIP = New Byte(3) {}
            SubnetMask = New Byte(3) {}

            UserIPNumber1 = New Byte(3) {}
            UserIPNumber2 = New Byte(3) {}
            UserIPNumber3 = New Byte(3) {}
            DnsServerIp = New Byte(3) {}
            AnnunciatorIP = New Byte(3) {}

            Me.DummyByte1 = 0
            Me.DummyByte2 = 0

            ' The default branch gives most text fields a repeated filler byte instead of leaving
            ' them zero. With DefParam True those fields hold that byte throughout, while with
            ' DefParam False they hold zeros.
            If DefParam Then
                ' The site identifier default runs as text across the early indexes and then
                ' repeats the &H2D filler byte at indexes 14 through 21, filling all 22 positions.
                EngineSiteID(0) = &H45
                EngineSiteID(1) = &H4E
                EngineSiteID(2) = &H47
                EngineSiteID(3) = &H49
                EngineSiteID(4) = &H4E
                EngineSiteID(5) = &H45
                EngineSiteID(6) = &H20
                EngineSiteID(7) = &H53
                EngineSiteID(8) = &H49
                EngineSiteID(9) = &H54
                EngineSiteID(10) = &H45
                EngineSiteID(11) = &H20
                EngineSiteID(12) = &H49
                EngineSiteID(13) = &H44
                EngineSiteID(14) = &H2D
                EngineSiteID(15) = &H2D
                EngineSiteID(16) = &H2D
                EngineSiteID(17) = &H2D
                EngineSiteID(18) = &H2D
                EngineSiteID(19) = &H2D
                EngineSiteID(20) = &H2D
                EngineSiteID(21) = &H2D
                ' Every one of the 22 serial-number bytes gets the same filler byte, &H2D, which
                ' is also the fill the phone and access point fields use.
                EngineSerialNo(0) = &H2D
                EngineSerialNo(1) = &H2D
                EngineSerialNo(2) = &H2D
                EngineSerialNo(3) = &H2D
                EngineSerialNo(4) = &H2D
                EngineSerialNo(5) = &H2D
                EngineSerialNo(6) = &H2D
                EngineSerialNo(7) = &H2D
                EngineSerialNo(8) = &H2D
                EngineSerialNo(9) = &H2D
                EngineSerialNo(10) = &H2D
                EngineSerialNo(11) = &H2D
                EngineSerialNo(12) = &H2D
                EngineSerialNo(13) = &H2D
                EngineSerialNo(14) = &H2D
                EngineSerialNo(15) = &H2D
                EngineSerialNo(16) = &H2D
                EngineSerialNo(17) = &H2D
                EngineSerialNo(18) = &H2D
                EngineSerialNo(19) = &H2D
                EngineSerialNo(20) = &H2D
                EngineSerialNo(21) = &H2D

                ' The ping address default spells text over indexes 0 to 13 and pads indexes 14 to
                ' 21 with the &H20 byte, bringing the content to the full 22 bytes.
                PingAddress(0) = &H77
                PingAddress(1) = &H77
                PingAddress(2) = &H77
                PingAddress(3) = &H2E
                PingAddress(4) = &H67
                PingAddress(5) = &H6F
                PingAddress(6) = &H6F
                PingAddress(7) = &H67
                PingAddress(8) = &H6C
                PingAddress(9) = &H65
                PingAddress(10) = &H2E
                PingAddress(11) = &H63
                PingAddress(12) = &H6F
                PingAddress(13) = &H6D
                PingAddress(14) = &H20
                PingAddress(15) = &H20
                PingAddress(16) = &H20
                PingAddress(17) = &H20
                PingAddress(18) = &H20
                PingAddress(19) = &H20
                PingAddress(20) = &H20
                PingAddress(21) = &H20

                ' All four phone numbers get the same default: sixteen copies of the &H2D filler
                ' byte each.
                PhoneNumber1(0) = &H2D
                PhoneNumber1(1) = &H2D
                PhoneNumber1(2) = &H2D
                PhoneNumber1(3) = &H2D
                PhoneNumber1(4) = &H2D
                PhoneNumber1(5) = &H2D
                PhoneNumber1(6) = &H2D
                PhoneNumber1(7) = &H2D
                PhoneNumber1(8) = &H2D
                PhoneNumber1(9) = &H2D
                PhoneNumber1(10) = &H2D
                PhoneNumber1(11) = &H2D
                PhoneNumber1(12) = &H2D
                PhoneNumber1(13) = &H2D
                PhoneNumber1(14) = &H2D
                PhoneNumber1(15) = &H2D


                PhoneNumber2(0) = &H2D
                PhoneNumber2(1) = &H2D
                PhoneNumber2(2) = &H2D
                PhoneNumber2(3) = &H2D
                PhoneNumber2(4) = &H2D
                PhoneNumber2(5) = &H2D
                PhoneNumber2(6) = &H2D
                PhoneNumber2(7) = &H2D
                PhoneNumber2(8) = &H2D
                PhoneNumber2(9) = &H2D
                PhoneNumber2(10) = &H2D
                PhoneNumber2(11) = &H2D
                PhoneNumber2(12) = &H2D
                PhoneNumber2(13) = &H2D
                PhoneNumber2(14) = &H2D
                PhoneNumber2(15) = &H2D


                PhoneNumber3(0) = &H2D
                PhoneNumber3(1) = &H2D
                PhoneNumber3(2) = &H2D
                PhoneNumber3(3) = &H2D
                PhoneNumber3(4) = &H2D
                PhoneNumber3(5) = &H2D
                PhoneNumber3(6) = &H2D
                PhoneNumber3(7) = &H2D
                PhoneNumber3(8) = &H2D
                PhoneNumber3(9) = &H2D
                PhoneNumber3(10) = &H2D
                PhoneNumber3(11) = &H2D
                PhoneNumber3(12) = &H2D
                PhoneNumber3(13) = &H2D
                PhoneNumber3(14) = &H2D
                PhoneNumber3(15) = &H2D

                PhoneNumber4(0) = &H2D
                PhoneNumber4(1) = &H2D
                PhoneNumber4(2) = &H2D
                PhoneNumber4(3) = &H2D
                PhoneNumber4(4) = &H2D
                PhoneNumber4(5) = &H2D
                PhoneNumber4(6) = &H2D
                PhoneNumber4(7) = &H2D
                PhoneNumber4(8) = &H2D
                PhoneNumber4(9) = &H2D
                PhoneNumber4(10) = &H2D
                PhoneNumber4(11) = &H2D
                PhoneNumber4(12) = &H2D
                PhoneNumber4(13) = &H2D
                PhoneNumber4(14) = &H2D
                PhoneNumber4(15) = &H2D

                ' This field is filled with &H20 at all 21 positions, a different filler from the
                ' &H2D used by the phone and access point fields.
                DNSDomainNameExtn(0) = &H20
                DNSDomainNameExtn(1) = &H20
                DNSDomainNameExtn(2) = &H20
                DNSDomainNameExtn(3) = &H20
                DNSDomainNameExtn(4) = &H20
                DNSDomainNameExtn(5) = &H20
                DNSDomainNameExtn(6) = &H20
                DNSDomainNameExtn(7) = &H20
                DNSDomainNameExtn(8) = &H20
                DNSDomainNameExtn(9) = &H20
                DNSDomainNameExtn(10) = &H20
                DNSDomainNameExtn(11) = &H20
                DNSDomainNameExtn(12) = &H20
                DNSDomainNameExtn(13) = &H20
                DNSDomainNameExtn(14) = &H20
                DNSDomainNameExtn(15) = &H20
                DNSDomainNameExtn(16) = &H20
                DNSDomainNameExtn(17) = &H20
                DNSDomainNameExtn(18) = &H20
                DNSDomainNameExtn(19) = &H20
                DNSDomainNameExtn(20) = &H20

                ' The access point user name, password and name, together with the SMS
                ' service-centre number, each get sixteen &H2D filler bytes in their 16-byte
                ' buffers.
                APNUserName(0) = &H2D
                APNUserName(1) = &H2D
                APNUserName(2) = &H2D
                APNUserName(3) = &H2D
                APNUserName(4) = &H2D
                APNUserName(5) = &H2D
                APNUserName(6) = &H2D
                APNUserName(7) = &H2D
                APNUserName(8) = &H2D
                APNUserName(9) = &H2D
                APNUserName(10) = &H2D
                APNUserName(11) = &H2D
                APNUserName(12) = &H2D
                APNUserName(13) = &H2D
                APNUserName(14) = &H2D
                APNUserName(15) = &H2D

                APNPassword(0) = &H2D
                APNPassword(1) = &H2D
                APNPassword(2) = &H2D
                APNPassword(3) = &H2D
                APNPassword(4) = &H2D
                APNPassword(5) = &H2D
                APNPassword(6) = &H2D
                APNPassword(7) = &H2D
                APNPassword(8) = &H2D
                APNPassword(9) = &H2D
                APNPassword(10) = &H2D
                APNPassword(11) = &H2D
                APNPassword(12) = &H2D
                APNPassword(13) = &H2D
                APNPassword(14) = &H2D
                APNPassword(15) = &H2D

                APNName(0) = &H2D
                APNName(1) = &H2D
                APNName(2) = &H2D
                APNName(3) = &H2D
                APNName(4) = &H2D
                APNName(5) = &H2D
                APNName(6) = &H2D
                APNName(7) = &H2D
                APNName(8) = &H2D
                APNName(9) = &H2D
                APNName(10) = &H2D
                APNName(11) = &H2D
                APNName(12) = &H2D
                APNName(13) = &H2D
                APNName(14) = &H2D
                APNName(15) = &H2D

                SMSServCenterNo(0) = &H2D
                SMSServCenterNo(1) = &H2D
                SMSServCenterNo(2) = &H2D
                SMSServCenterNo(3) = &H2D
                SMSServCenterNo(4) = &H2D
                SMSServCenterNo(5) = &H2D
                SMSServCenterNo(6) = &H2D
                SMSServCenterNo(7) = &H2D
                SMSServCenterNo(8) = &H2D
                SMSServCenterNo(9) = &H2D
                SMSServCenterNo(10) = &H2D
                SMSServCenterNo(11) = &H2D
                SMSServCenterNo(12) = &H2D
                SMSServCenterNo(13) = &H2D
                SMSServCenterNo(14) = &H2D
                SMSServCenterNo(15) = &H2D

                ' The address defaults write zeros that match what the allocation already gave.
                ' SubnetMask is the only address field with a non-zero default.
                NetworkIP(0) = 0
                NetworkIP(1) = 0
                NetworkIP(2) = 0
                NetworkIP(3) = 0

                GatewayIP(0) = 0
                GatewayIP(1) = 0
                GatewayIP(2) = 0
                GatewayIP(3) = 0

                ' The default mask has its first three bytes at 255 and the last at 0. Because
                ' only this field differs from zero, a block built with DefParam False can be told
                ' from a default one by this field alone.
                SubnetMask(0) = 255
                SubnetMask(1) = 255
                SubnetMask(2) = 255
                SubnetMask(3) = 0

                UserIPNumber1(0) = 0
                UserIPNumber1(1) = 0
                UserIPNumber1(2) = 0
                UserIPNumber1(3) = 0

                UserIPNumber2(0) = 0
                UserIPNumber2(1) = 0
                UserIPNumber2(2) = 0
                UserIPNumber2(3) = 0

                UserIPNumber3(0) = 0
                UserIPNumber3(1) = 0
                UserIPNumber3(2) = 0
                UserIPNumber3(3) = 0

                ' AnnunciatorIP is written as zeros here; DnsServerIp gets no matching block and
                ' keeps its allocated zeros.
                AnnunciatorIP(0) = 0
                AnnunciatorIP(1) = 0
                AnnunciatorIP(2) = 0
                AnnunciatorIP(3) = 0

                Me.DummyByte1 = 0
                Me.DummyByte2 = 0
            End If

        End Sub

    End Structure

    ' High/Low warning and shutdown parameters structure

    Public Structure SynPrmStrctr
        ''' <summary>
        ''' Same header pair as the other blocks: the mark constant followed by a checksum word that
        ''' starts at zero.
        ''' </summary>
        Dim BlockInitMark As UShort
        Dim BlockChckSum As UShort
        ''' <summary>
        ''' Bound 13 gives 14 UInteger entries, none of which is written in either branch, so they
        ''' always start at zero.
        ''' </summary>
        Dim DRegParam() As UInteger
        ''' <summary>
        ''' Bound 3 gives four UShort entries; like DRegParam they receive no defaults and stay
        ''' zero.
        ''' </summary>
        Dim ExSRegParam() As UShort
        ''' <summary>
        ''' Bound 101 gives 102 UShort entries at indexes 0 through 101. Each holds 0 to 65535, so a
        ''' default such as 2000 at index 14 fits, but any value above 65535 cannot be stored in one
        ''' entry.
        ''' </summary>
        Dim SRegParam() As UShort
        ''' <summary>
        ''' Bound 7 gives eight UShort words; with 16 bits per word that is 128 bit positions in
        ''' all.
        ''' </summary>
        Dim BitParam() As UShort

        ''' <summary>
        ''' Arrays are allocated before the DefParam test, so New(False) returns full-length arrays
        ''' of zeros. The implicit parameterless constructor instead leaves all four arrays Nothing.
        ''' </summary>
        Sub New(ByVal DefParam As Boolean)
            ' ###################################################################
            ' ######################### Engine Parameters #######################
            ' ###################################################################
            Me.BlockInitMark = 43690
            Me.BlockChckSum = 00
            Me.DRegParam = New UInteger(13) {}
            Me.ExSRegParam = New UShort(3) {}
            Me.SRegParam = New UShort(101) {}
            Me.BitParam = New UShort(7) {}
            ' Inside this branch SRegParam is filled one index at a time from 0 up to 101 with no
            ' gaps. Adding an entry means raising the bound of 101 above, or the new write throws
            ' IndexOutOfRangeException.
            If DefParam Then

                ' ###################################################################
                ' ######################### Governor Parameters #####################
                ' ###################################################################

                ' ----------------------------- % Gain D38

                Me.SRegParam(0) = 100     'Droop             

                ' ----------------------------- % Gain D39

                Me.SRegParam(1) = 75     'Integral Gain

                ' ----------------------------- % Gain D40

                Me.SRegParam(2) = 1     'Transient Gain

                ' ----------------------------- % Gain D41

                Me.SRegParam(3) = 1     ' Derivative Gain

                ' ----------------------------- 100 KD46 RATE D42-D43

                Me.SRegParam(4) = 0      'Ff At No Load

                ' ----------------------------- 100 KD44 RATE D44-D45

                Me.SRegParam(5) = 0       'Ff Gain

                ' ----------------------------- Maximum Fuel Limit

                Me.SRegParam(6) = 100        ' Percentage of Demand Speed

                ' ----------------------------- Percent Speed

                Me.SRegParam(7) = 3

                ' ----------------------------- Time D9

                Me.SRegParam(8) = 20        ' Accel Rate       ms

                ' ----------------------------- Time 10 Rpm/S

                Me.SRegParam(9) = 0        'Decel Rate

                ' ###################################################################
                ' #########################  Alarm Parameters #######################
                ' ###################################################################

                ' ---------------------------Speed Sensor D34

                Me.SRegParam(10) = 1000    ' Nominal Speed
                ' The control-speed default of 500 is half the nominal-speed default of 1000
                ' written at index 10.
                Me.SRegParam(11) = 500    'Control Speed

                ' --------------------------- Analoge Inputs Offset 

                Me.SRegParam(12) = 0   'Oil Pressure Min 
                ' The four oil-pressure defaults rise by index role: min 0, low 0, shutdown 1000,
                ' high 2000. The shutdown value sits between the low and high values rather than
                ' outside them.
                Me.SRegParam(13) = 0   'Oil Pressure Low
                Me.SRegParam(14) = 2000    'Oil Pressure High
                Me.SRegParam(15) = 1000    'Oil Pressure Shtdwn

                ' --------------------------- Crank Parameter D22

                Me.SRegParam(16) = 1000    ' Ventilation         ms   

                ' The crank defaults allow 5 attempts of 30 seconds each, with 5 seconds of rest
                ' time.
                Me.SRegParam(17) = 30     'Cranking Duration     Sec
                Me.SRegParam(18) = 5     '# Of Attempts
                Me.SRegParam(19) = 5     'Rest Time              Sec
                Me.SRegParam(20) = 5     'Vsp                    Sec
                Me.SRegParam(21) = 5     'Vsp Max                Sec

                ' ###################################################################
                ' ######################### Auxiliary Parameters ####################
                ' ###################################################################

                ' ------------------------------Comm Fault      Normal Open     0x57  Bit1
                ' -----------------------------Syn Fault       Normal Open     0x57  Bit2 
                ' -----------------------------Load Fault      Normal Open     0x57  Bit3
                ' -----------------------------Override Max    Normal Open     0x57  Bit4
                ' -----------------------------Override Min    Normal Open     0x57  Bit5 
                ' ------------------------------High Temp      Normal Open     0x57  Bit6
                ' -----------------------------Low Pressure    Normal Open     0x57  Bit7
                ' -----------------------------High Pressure   Normal Open     0x57  Bit8
                ' -----------------------------Speed Fault     Normal Open     0x58  Bit9
                ' -----------------------------Crank Fault     Normal Open     0x58  Bit10
                ' -----------------------------Any Warning     Normal Open     0x58  Bit11
                ' -----------------------------Any Fault       Normal Open     0x58  Bit12
                ' ------------------------------Idle/Rated     Energized       1 Idle  0 Rated

                Me.SRegParam(22) = 10     '  Warm Up                       sec
                ' The trailing comments give units per entry (seconds or percent); the stored
                ' value is only the bare number, such as 50 for the pickup percentage.
                Me.SRegParam(23) = 7      '  Ramp Time                     sec
                Me.SRegParam(24) = 50     '  Pickup                        %
                Me.SRegParam(25) = 15     '  Under Spd Time                %
                Me.SRegParam(26) = 0     '  High Temp Bypass               sec

                ' ---------------------------- LOAD PARAMETERS ( Digital output)

                Me.SRegParam(27) = 10   '   Load Inc Rate     Per Sec
                ' An override-max time of 20 seconds pairs with the load increase rate of 10 per
                ' second written at index 27.
                Me.SRegParam(28) = 20   '   Override Max Time    Sec

                ' ---------------------------- For Offset and Slope ( Analogue output)
                Me.SRegParam(29) = 30     '  Scale Ovrd Max              0 Pulse   10V
                Me.SRegParam(30) = 6     '  Cntrl Load Max              10KW

                ' --------------------------- MPU LEVELS
                Me.SRegParam(31) = 30     '   Cranking
                ' The MPU level defaults increase from cranking (30) to crank shutdown (50) to
                ' overspeed (75), so an edit that breaks this order changes how the three levels
                ' relate.
                Me.SRegParam(32) = 50     '   Crank Shut Down
                Me.SRegParam(33) = 75     '   Over Speed
                Me.SRegParam(34) = 20     '   For Sampling Time
                Me.SRegParam(35) = 30     '   Frequency Demand Adjust

                ' ================================================================
                ' ============= Engine Parameter Types ==========================
                ' ================================================================

                ' Engine Speed
                Me.SRegParam(36) = 10    ' 0 for 50.00 Hz - 1 for 60.00Hz 
                ' Indexes 36 and 37 both default to 10, while the maximum speed at index 38
                ' defaults to 800.
                Me.SRegParam(37) = 10    ' Nominal Speed
                Me.SRegParam(38) = 800   ' Maximum Speed
                Me.SRegParam(39) = 100    ' MPU Level Setpoints 0
                ' Alternators  
                Me.SRegParam(40) = 2     ' Configured As   Single Alternator-0, Master -1  Slave- 2
                ' The voltage defaults are min 20 and max 50, with an over-voltage value of 10
                ' written right after them.
                Me.SRegParam(41) = 20    ' Min Gen Voltage
                Me.SRegParam(42) = 50    ' Max Gen Voltage
                Me.SRegParam(43) = 10    ' Over Voltage

                ' ================================================================
                ' ========= Time Parameters (D9) =================================
                ' ================================================================

                ' Delayed Shutdown Warmup ( off line ) 

                Me.SRegParam(44) = 100    ' Hi-Temp shutdown warmup
                ' The warmup defaults for the three shutdown causes go 100, 80 and 60, one per
                ' cause in the same order as the comments.
                Me.SRegParam(45) = 80    ' Low Oil Pressure shutdown warmup 
                Me.SRegParam(46) = 60    'Overspeed shutdown warmup 

                ' Delayed shutdown + Delayed cooling (onlline) 

                Me.SRegParam(47) = 10    ' Hi-Temp shutdown cooling 
                ' The cooling defaults go 10, 80 and 99, matching the warmup entries cause for
                ' cause at indexes 47 to 49.
                Me.SRegParam(48) = 80    ' Low Oil Pressure shutdown cooling 
                Me.SRegParam(49) = 99   'Overspeed shutdown cooling 

                ' From here up to index 87 the entries carry numeric defaults with no per-line
                ' labels, so their meaning depends only on their index; keep each value at its
                ' index when editing.
                Me.SRegParam(50) = 1
                Me.SRegParam(51) = 80
                Me.SRegParam(52) = 7
                Me.SRegParam(53) = 0
                Me.SRegParam(54) = 14
                Me.SRegParam(55) = 50
                Me.SRegParam(56) = 20
                Me.SRegParam(57) = 10
                Me.SRegParam(58) = 80
                Me.SRegParam(59) = 90
                Me.SRegParam(60) = 30
                Me.SRegParam(61) = 10
                Me.SRegParam(62) = 14
                Me.SRegParam(63) = 1
                Me.SRegParam(64) = 0
                Me.SRegParam(65) = 0
                Me.SRegParam(66) = 28
                Me.SRegParam(67) = 50
                Me.SRegParam(68) = 0
                Me.SRegParam(69) = 0
                Me.SRegParam(70) = 4
                Me.SRegParam(71) = 20
                Me.SRegParam(72) = 30
                Me.SRegParam(73) = 6
                Me.SRegParam(74) = 6
                Me.SRegParam(75) = 50
                Me.SRegParam(76) = 75
                Me.SRegParam(77) = 20
                Me.SRegParam(78) = 3
                Me.SRegParam(79) = 1
                Me.SRegParam(80) = 0
                Me.SRegParam(81) = 60
                Me.SRegParam(82) = 0
                Me.SRegParam(83) = 50
                Me.SRegParam(84) = 100
                Me.SRegParam(85) = 75
                Me.SRegParam(86) = 30
                Me.SRegParam(87) = 2
                ' Indexes 88 through 101 are written as zero, the same value the allocation
                ' already gave them.
                Me.SRegParam(88) = 0
                Me.SRegParam(89) = 0
                Me.SRegParam(90) = 0
                Me.SRegParam(91) = 0
                Me.SRegParam(92) = 0
                Me.SRegParam(93) = 0
                Me.SRegParam(94) = 0
                Me.SRegParam(95) = 0
                Me.SRegParam(96) = 0
                Me.SRegParam(97) = 0
                Me.SRegParam(98) = 0
                Me.SRegParam(99) = 0
                Me.SRegParam(100) = 0
                Me.SRegParam(101) = 0
                '=================================================
                'ExtSRegParam(takes care of the top bytes when there is overflow of values in SRegParam)
                '=====================================================


                ' ================================================================
                '                          BitParam (D10)=================================
                ' ================================================================

                Me.BitParam(0) = &H0
                ' All eight words default to zero, so every one of the 128 bit positions is clear
                ' in a default block, the same as with DefParam False.
                Me.BitParam(1) = &H0
                Me.BitParam(2) = &H0
                Me.BitParam(3) = &H0
                Me.BitParam(4) = &H0
                Me.BitParam(5) = &H0
                Me.BitParam(6) = &H0
                Me.BitParam(7) = &H0

                ' ***************   SYN Parameters Table END **************
            End If
        End Sub
    End Structure

    '************************************************************************
    '************************************************************************
    Partial Public Structure InStrPrm1Strctr
        ''' <summary>
        ''' This structure declares only fields; it has no constructor, so a new instance has a zero
        ''' header and every DigIN array set to Nothing until some code allocates it.
        ''' </summary>
        Dim BlockInitMark As UShort
        Dim BlockChckSum As UShort

        ''' <summary>
        ''' The twelve DigIN buffers are plain byte arrays whose lengths are fixed only by whichever
        ''' code allocates them; they have no allocation or default content of their own.
        ''' </summary>
        Dim DigIN01Str() As Byte '(For Water In Fuel Senser) 
        Dim DigIN02Str() As Byte '(Ground Fault)
        Dim DigIN03Str() As Byte '(Emergency Stop)
        Dim DigIN04Str() As Byte '(Pre-Alarm Contact)
        Dim DigIN05Str() As Byte '(Aux Alarm1)
        Dim DigIN06Str() As Byte '(Aux Alarm2)
        Dim DigIN07Str() As Byte '(Over Speed Shutdown)
        Dim DigIN08Str() As Byte '(Crank Attempt Alarm)
        Dim DigIN09Str() As Byte '(High Coolant Temperature)
        Dim DigIN10Str() As Byte '(AUX 1)
        Dim DigIN11Str() As Byte '(AUX 2)
        Dim DigIN12Str() As Byte '(AUX 3)

    End Structure

#End Region

End Class
End Namespace
