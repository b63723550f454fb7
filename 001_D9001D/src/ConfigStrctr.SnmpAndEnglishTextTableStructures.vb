' Builds configuration record structures either merely sized or filled with defaults: an SNMP
' settings block whose text fields are 16-element slots and whose trap destinations are 4-element
' arrays, plus a series of wrappers that each hold one string table (one holds a UInt16 table).
' Every constructor takes a Boolean. False only allocates arrays of the stated upper bound; True
' also loads defaults. For the SNMP block the defaults are written element by element. Each table
' wrapper instead swaps its freshly allocated array for a named table, so the wrapper and that
' table then refer to one array object.
Imports Microsoft.VisualBasic
Imports System
Imports System.collections.Generic

Namespace D9001D
Partial Public Class ConfigStrctr


    Partial Structure SnmpPrmStrctr

        ''' <summary>
        ''' Allocates every array of the SNMP block, then writes default contents only when DefParam
        ''' is True. With False the arrays keep the value ReDim gives their element type, so both
        ''' kinds of instance have every array present and sized.
        ''' </summary>
        Public Sub New(ByVal DefParam As Boolean)

            ' The marker and checksum are set outside the DefParam test, so every instance starts
            ' with this marker and a zero checksum.
            BlockInitMark = &HAAAA
            BlockChckSum = 0

            ' ReDim takes the upper bound, not the count: BitParam0 gets 3 elements (0 to 2) and
            ' BitParam1 gets 5 (0 to 4).
            ReDim BitParam0(2)
            ReDim BitParam1(4)

            ' Each text field is a 16-element slot with indices 0 to 15, and any code that copies
            ' text in has to stay within that length.
            ReDim AuthPass(15)
            ReDim PrivacyPass(15)
            ReDim UserName(15)
            ReDim ContextName(15)
            ReDim CommunityPass(15)
            ReDim CommunityWritePass(15)
            ReDim CommunityTrapPass(15)
            ReDim SystemName(15)
            ReDim SystemDescription(15)
            ReDim SystemContact(15)
            ReDim SystemLocation(15)
            ReDim SystemContact1(15)
            ReDim SystemLocation1(15)

            ' There are four trap destinations, each a 4-element array with indices 0 to 3.
            ReDim TrapDestIP1(3)
            ReDim TrapDestIP2(3)
            ReDim TrapDestIP3(3)
            ReDim TrapDestIP4(3)

            ' This is the default branch; without it every element stays at its ReDim value.
            If (DefParam = True) Then

                BitParam0(0) = &H0
                BitParam0(1) = &H0
                BitParam0(2) = &H0

                ' The defaults cover BitParam1 indices 0 to 3. Index 4 is not written here and
                ' keeps the value ReDim gave it.
                BitParam1(0) = &H0
                BitParam1(1) = &H0
                BitParam1(2) = &H0
                BitParam1(3) = &H0

                ' &H20 is the ASCII space, so each default text field is sixteen spaces, a
                ' space-padded blank rather than a zero-filled one.
                AuthPass(0) = &H20
                AuthPass(1) = &H20
                AuthPass(2) = &H20
                AuthPass(3) = &H20
                AuthPass(4) = &H20
                AuthPass(5) = &H20
                AuthPass(6) = &H20
                AuthPass(7) = &H20
                AuthPass(8) = &H20
                AuthPass(9) = &H20
                AuthPass(10) = &H20
                AuthPass(11) = &H20
                AuthPass(12) = &H20
                AuthPass(13) = &H20
                AuthPass(14) = &H20
                AuthPass(15) = &H20

                PrivacyPass(0) = &H20
                PrivacyPass(1) = &H20
                PrivacyPass(2) = &H20
                PrivacyPass(3) = &H20
                PrivacyPass(4) = &H20
                PrivacyPass(5) = &H20
                PrivacyPass(6) = &H20
                PrivacyPass(7) = &H20
                PrivacyPass(8) = &H20
                PrivacyPass(9) = &H20
                PrivacyPass(10) = &H20
                PrivacyPass(11) = &H20
                PrivacyPass(12) = &H20
                PrivacyPass(13) = &H20
                PrivacyPass(14) = &H20
                PrivacyPass(15) = &H20

                UserName(0) = &H20
                UserName(1) = &H20
                UserName(2) = &H20
                UserName(3) = &H20
                UserName(4) = &H20
                UserName(5) = &H20
                UserName(6) = &H20
                UserName(7) = &H20
                UserName(8) = &H20
                UserName(9) = &H20
                UserName(10) = &H20
                UserName(11) = &H20
                UserName(12) = &H20
                UserName(13) = &H20
                UserName(14) = &H20
                UserName(15) = &H20

                ContextName(0) = &H20
                ContextName(1) = &H20
                ContextName(2) = &H20
                ContextName(3) = &H20
                ContextName(4) = &H20
                ContextName(5) = &H20
                ContextName(6) = &H20
                ContextName(7) = &H20
                ContextName(8) = &H20
                ContextName(9) = &H20
                ContextName(10) = &H20
                ContextName(11) = &H20
                ContextName(12) = &H20
                ContextName(13) = &H20
                ContextName(14) = &H20
                ContextName(15) = &H20

                CommunityPass(0) = &H20
                CommunityPass(1) = &H20
                CommunityPass(2) = &H20
                CommunityPass(3) = &H20
                CommunityPass(4) = &H20
                CommunityPass(5) = &H20
                CommunityPass(6) = &H20
                CommunityPass(7) = &H20
                CommunityPass(8) = &H20
                CommunityPass(9) = &H20
                CommunityPass(10) = &H20
                CommunityPass(11) = &H20
                CommunityPass(12) = &H20
                CommunityPass(13) = &H20
                CommunityPass(14) = &H20
                CommunityPass(15) = &H20

                CommunityWritePass(0) = &H20
                CommunityWritePass(1) = &H20
                CommunityWritePass(2) = &H20
                CommunityWritePass(3) = &H20
                CommunityWritePass(4) = &H20
                CommunityWritePass(5) = &H20
                CommunityWritePass(6) = &H20
                CommunityWritePass(7) = &H20
                CommunityWritePass(8) = &H20
                CommunityWritePass(9) = &H20
                CommunityWritePass(10) = &H20
                CommunityWritePass(11) = &H20
                CommunityWritePass(12) = &H20
                CommunityWritePass(13) = &H20
                CommunityWritePass(14) = &H20
                CommunityWritePass(15) = &H20

                CommunityTrapPass(0) = &H20
                CommunityTrapPass(1) = &H20
                CommunityTrapPass(2) = &H20
                CommunityTrapPass(3) = &H20
                CommunityTrapPass(4) = &H20
                CommunityTrapPass(5) = &H20
                CommunityTrapPass(6) = &H20
                CommunityTrapPass(7) = &H20
                CommunityTrapPass(8) = &H20
                CommunityTrapPass(9) = &H20
                CommunityTrapPass(10) = &H20
                CommunityTrapPass(11) = &H20
                CommunityTrapPass(12) = &H20
                CommunityTrapPass(13) = &H20
                CommunityTrapPass(14) = &H20
                CommunityTrapPass(15) = &H20

                SystemName(0) = &H20
                SystemName(1) = &H20
                SystemName(2) = &H20
                SystemName(3) = &H20
                SystemName(4) = &H20
                SystemName(5) = &H20
                SystemName(6) = &H20
                SystemName(7) = &H20
                SystemName(8) = &H20
                SystemName(9) = &H20
                SystemName(10) = &H20
                SystemName(11) = &H20
                SystemName(12) = &H20
                SystemName(13) = &H20
                SystemName(14) = &H20
                SystemName(15) = &H20

                SystemDescription(0) = &H20
                SystemDescription(1) = &H20
                SystemDescription(2) = &H20
                SystemDescription(3) = &H20
                SystemDescription(4) = &H20
                SystemDescription(5) = &H20
                SystemDescription(6) = &H20
                SystemDescription(7) = &H20
                SystemDescription(8) = &H20
                SystemDescription(9) = &H20
                SystemDescription(10) = &H20
                SystemDescription(11) = &H20
                SystemDescription(12) = &H20
                SystemDescription(13) = &H20
                SystemDescription(14) = &H20
                SystemDescription(15) = &H20

                SystemContact(0) = &H20
                SystemContact(1) = &H20
                SystemContact(2) = &H20
                SystemContact(3) = &H20
                SystemContact(4) = &H20
                SystemContact(5) = &H20
                SystemContact(6) = &H20
                SystemContact(7) = &H20
                SystemContact(8) = &H20
                SystemContact(9) = &H20
                SystemContact(10) = &H20
                SystemContact(11) = &H20
                SystemContact(12) = &H20
                SystemContact(13) = &H20
                SystemContact(14) = &H20
                SystemContact(15) = &H20

                ' SystemContact1 and SystemLocation1 get the same sixteen-space default as
                ' SystemContact and SystemLocation.
                SystemContact1(0) = &H20
                SystemContact1(1) = &H20
                SystemContact1(2) = &H20
                SystemContact1(3) = &H20
                SystemContact1(4) = &H20
                SystemContact1(5) = &H20
                SystemContact1(6) = &H20
                SystemContact1(7) = &H20
                SystemContact1(8) = &H20
                SystemContact1(9) = &H20
                SystemContact1(10) = &H20
                SystemContact1(11) = &H20
                SystemContact1(12) = &H20
                SystemContact1(13) = &H20
                SystemContact1(14) = &H20
                SystemContact1(15) = &H20

                SystemLocation(0) = &H20
                SystemLocation(1) = &H20
                SystemLocation(2) = &H20
                SystemLocation(3) = &H20
                SystemLocation(4) = &H20
                SystemLocation(5) = &H20
                SystemLocation(6) = &H20
                SystemLocation(7) = &H20
                SystemLocation(8) = &H20
                SystemLocation(9) = &H20
                SystemLocation(10) = &H20
                SystemLocation(11) = &H20
                SystemLocation(12) = &H20
                SystemLocation(13) = &H20
                SystemLocation(14) = &H20
                SystemLocation(15) = &H20

                SystemLocation1(0) = &H20
                SystemLocation1(1) = &H20
                SystemLocation1(2) = &H20
                SystemLocation1(3) = &H20
                SystemLocation1(4) = &H20
                SystemLocation1(5) = &H20
                SystemLocation1(6) = &H20
                SystemLocation1(7) = &H20
                SystemLocation1(8) = &H20
                SystemLocation1(9) = &H20
                SystemLocation1(10) = &H20
                SystemLocation1(11) = &H20
                SystemLocation1(12) = &H20
                SystemLocation1(13) = &H20
                SystemLocation1(14) = &H20
                SystemLocation1(15) = &H20

                ' All four trap destinations default to zero in every element.
                TrapDestIP1(0) = &H0
                TrapDestIP1(1) = &H0
                TrapDestIP1(2) = &H0
                TrapDestIP1(3) = &H0

                TrapDestIP2(0) = &H0
                TrapDestIP2(1) = &H0
                TrapDestIP2(2) = &H0
                TrapDestIP2(3) = &H0

                TrapDestIP3(0) = &H0
                TrapDestIP3(1) = &H0
                TrapDestIP3(2) = &H0
                TrapDestIP3(3) = &H0

                TrapDestIP4(0) = &H0
                TrapDestIP4(1) = &H0
                TrapDestIP4(2) = &H0
                TrapDestIP4(3) = &H0

            End If

        End Sub


    End Structure

    ''' <summary>
    ''' Shows the table wrapper pattern. ReDim StrTable(20) creates 21 entries, all Nothing. With
    ''' DefParam True that array is discarded and StrTable points at EnglishPgmNameStringTable, so
    ''' the length becomes that table's length, not 21.
    ''' </summary>
    Structure EnglishPgmNameStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ReDim StrTable(20)

            If (DefParam = True) Then

                ' Array assignment copies the reference, not the elements. Writes through StrTable
                ' therefore change the named table, which every other instance built with True
                ' also sees.
                StrTable = EnglishPgmNameStringTable

            End If

        End Sub

    End Structure

    Structure EnglishCnfPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' With DefParam False this wrapper holds 40 Nothing entries (indices 0 to 39); with
            ' True it shares EnglishCnfPgmStringTable.
            ReDim StrTable(39)

            If (DefParam = True) Then

                ' After this swap, a ReDim or ReDim Preserve on StrTable would create a new array
                ' and stop sharing the named table.
                StrTable = EnglishCnfPgmStringTable

            End If

        End Sub

    End Structure

    Structure EnglishElectPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' ReDim StrTable(59) gives 60 entries, which remain only when DefParam is False.
            ReDim StrTable(59)

            If (DefParam = True) Then

                StrTable = EnglishElectPgmStringTable

            End If

        End Sub

    End Structure

    Structure EnglishEngPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 65 placeholder entries (0 to 64) when DefParam is False.
            ReDim StrTable(64)

            If (DefParam = True) Then

                StrTable = EnglishEngPgmStringTable

            End If

        End Sub

    End Structure

    Structure EnglishRtcPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives six entries, indices 0 to 5, in the False case.
            ReDim StrTable(5)

            If (DefParam = True) Then

                StrTable = EnglishRtcPgmStringTable

            End If

        End Sub

    End Structure

    Structure EnglishWeeklyPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 14 entries (0 to 13) before the possible swap to EnglishWeeklyPgmStringTable.
            ReDim StrTable(13)

            If (DefParam = True) Then

                StrTable = EnglishWeeklyPgmStringTable
            End If

        End Sub

    End Structure


    Structure EnglishSendChPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 42 entries, indices 0 to 41, when the table is not loaded.
            ReDim StrTable(41)

            If (DefParam = True) Then

                StrTable = EnglishSendChPgmStringTable
            End If

        End Sub

    End Structure


    Structure EnglishIndefPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 100 entries, indices 0 to 99, in the False case.
            ReDim StrTable(99)

            If (DefParam = True) Then

                StrTable = EnglishIndefPgmStringTable
            End If

        End Sub

    End Structure

    Structure EnglishOutdefPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 200 entries, indices 0 to 199. With True the length instead follows
            ' EnglishOutdefPgmStringTable.
            ReDim StrTable(199)

            If (DefParam = True) Then

                StrTable = EnglishOutdefPgmStringTable
            End If

        End Sub

    End Structure

    Structure EnglishGsmPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives four entries, 0 to 3.
            ReDim StrTable(3)

            If (DefParam = True) Then

                StrTable = EnglishGsmPgmStringTable
            End If

        End Sub

    End Structure


    Structure EnglishTcpIpPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 11 entries, 0 to 10.
            ReDim StrTable(10)

            If (DefParam = True) Then

                StrTable = EnglishTcpIpPgmStringTable
            End If

        End Sub

    End Structure

    Structure EnglishSynchPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 58 entries, 0 to 57, when DefParam is False.
            ReDim StrTable(57)

            If (DefParam = True) Then

                StrTable = EnglishSynchPgmStringTable
            End If

        End Sub

    End Structure

    Structure EnglishCalibPgmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 14 entries, 0 to 13, the same size as EnglishWeeklyPgmStr.
            ReDim StrTable(13)

            If (DefParam = True) Then

                StrTable = EnglishCalibPgmStringTable
            End If

        End Sub

    End Structure

    Structure EnglishStatStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 256 entries (0 to 255), so any index from 0 to 255 is in range in the False
            ' case.
            ReDim StrTable(255)

            If (DefParam = True) Then

                StrTable = EnglishStatStringTable
            End If

        End Sub

    End Structure

    Structure EnglishAlarmStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Same 256-entry size as EnglishStatStr, and also replaced by the named table when
            ' DefParam is True.
            ReDim StrTable(255)

            If (DefParam = True) Then

                StrTable = EnglishAlarmStringTable
            End If

        End Sub

    End Structure


    Structure EnglishSmsStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives four entries when the table is not loaded.
            ReDim StrTable(3)

            If (DefParam = True) Then

                StrTable = EnglishSmsStringTable
            End If

        End Sub

    End Structure

    Structure EnglishJ1939TxtStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 24 entries, 0 to 23.
            ReDim StrTable(23)

            If (DefParam = True) Then

                StrTable = EnglishJ1939TxtStringTable
            End If

        End Sub

    End Structure


    Structure EnglishJ1939SpnStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 40 entries, 0 to 39.
            ReDim StrTable(39)

            If (DefParam = True) Then

                StrTable = EnglishJ1939SpnStringTable
            End If

        End Sub

    End Structure

    ''' <summary>
    ''' Named Eng rather than English, but it follows the same pattern: it loads
    ''' EnglishJ1939FmiStringTable, or otherwise holds 32 Nothing entries (0 to 31).
    ''' </summary>
    Structure EngJ1939FmiStr

        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ReDim StrTable(31)

            If (DefParam = True) Then

                StrTable = EnglishJ1939FmiStringTable
            End If

        End Sub

    End Structure


    Structure J1939SPNTbl

        ''' <summary>
        ''' Holds numbers rather than text: UInt16 values, zero-filled by ReDim when DefParam is
        ''' False.
        ''' </summary>
        Public DataTable() As UInt16

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 39 elements, indices 0 to 38.
            ReDim DataTable(38)

            If (DefParam = True) Then

                ' Assigning the table replaces the 39-element array, so DataTable.Length then
                ' follows J1939SPNTable, and edits through DataTable reach that table.
                DataTable = J1939SPNTable
            End If

        End Sub

    End Structure

    Structure EnglishANSIStringTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives six entries (0 to 5).
            ReDim StrTable(5)
            If (DefParam = True) Then

                StrTable = EnglishANSIStringTable

            End If

        End Sub

    End Structure

    Structure J1939EngineBrandTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 16 entries (0 to 15).
            ReDim StrTable(15)
            If (DefParam = True) Then

                StrTable = J1939EngineBrandTable

            End If

        End Sub

    End Structure

    Structure J1939EngineTypeTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives eight entries, 0 to 7.
            ReDim StrTable(7)
            If (DefParam = True) Then

                StrTable = J1939EngineTypeTable

            End If

        End Sub

    End Structure

    Structure J1939VolvoTypeTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives eight entries, like J1939EngineTypeTbl.
            ReDim StrTable(7)
            If (DefParam = True) Then

                StrTable = J1939VolvoTypeTable

            End If

        End Sub

    End Structure

    Structure J1939ScaniaTypeTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Also gives eight entries, 0 to 7.
            ReDim StrTable(7)
            If (DefParam = True) Then

                StrTable = J1939ScaniaTypeTable

            End If

        End Sub

    End Structure

    Structure ModemSelectionTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives five entries (0 to 4).
            ReDim StrTable(4)
            If (DefParam = True) Then

                StrTable = ModemSelectionTable

            End If

        End Sub

    End Structure

    Structure BaudSelectionTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives seven entries (0 to 6).
            ReDim StrTable(6)
            If (DefParam = True) Then

                StrTable = BaudSelectionTable

            End If

        End Sub

    End Structure

    Structure UnitConstTbl


        Public StrTable() As String

        Public Sub New(ByVal DefParam As Boolean)

            ' Gives 35 entries (0 to 34), the last wrapper following the same sized-or-shared
            ' pattern.
            ReDim StrTable(34)
            If (DefParam = True) Then

                StrTable = UnitConstTable

            End If

        End Sub

    End Structure

End Class
End Namespace
