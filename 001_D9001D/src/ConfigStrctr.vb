' Defines bit-field constants for packed parameter words and declares shared lookup tables in one
' part of the partial ConfigStrctr class. The public UShort constants fill two 16-bit layouts: a
' general alarm or output word and an input word that reuses some of the same bit positions with
' other meanings, plus a list of sender type codes. The private UInteger constants lay out a
' 32-bit display descriptor with fields for scale, unit, bit selection, level and access. The
' string and numeric tables are Shared ReadOnly with no initializer, so VB allows them to be
' assigned only in a Shared constructor of this class, and they stay Nothing until then.
Namespace D9001D
Partial Public Class ConfigStrctr
#Region "Common Defines & Structures constants"
#Region "Common defines"
    ''' <summary>
    ''' Bit 7 holds the reset mode, so NLAT is just the absence of LAT; OR-ing a zero-valued
    ''' constant into a word changes nothing.
    ''' </summary>
    Public Const NLAT As UShort = &H0         ' NON LATCHED (AUT RESET)
    Public Const LAT As UShort = &H80         ' LATCHED (MANUAL RESET)
    ''' <summary>
    ''' These four values form a two-bit field in bits 8-9, so decode it with (word And &amp;H300)
    ''' and compare the result; a plain nonzero test cannot tell SHD from an unset field, and NOUSD
    ''' also matches both LDD and WRN.
    ''' </summary>
    Public Const SHD As UShort = &H0          ' CAUSES SHUTDOWN
    Public Const LDD As UShort = &H100          ' CAUSES LOAD DUMP
    Public Const WRN As UShort = &H200          ' CAUSES WARNING
    Public Const NOUSD As UShort = &H300          ' NOT USED
    ''' <summary>
    ''' Bits 10-11 hold the active state, and ONMAIN equals RUN Or HOLD. A test like (word And RUN)
    ''' &lt;&gt; 0 is therefore true for ONMAIN too, so compare (word And &amp;HC00) when an exact
    ''' state is needed.
    ''' </summary>
    Public Const ALL As UShort = &H0         ' IN ALL STATES
    Public Const RUN As UShort = &H400          ' OCCURRING ONLY IN RUN STATE
    Public Const HOLD As UShort = &H800          ' OCCURRING ONLY IN HOLDOFF STATE
    Public Const ONMAIN As UShort = &HC00         ' RUN AND HOLDOFF
    ''' <summary>
    ''' Bits 12 and 13 are separate one-bit flags, each set to 0 for the first option and 1 for the
    ''' second.
    ''' </summary>
    Public Const NRMLYOPEN As UShort = &H0         ' INPUT AS NORMALLY OPEN
    Public Const NRMLYCLOS As UShort = &H1000         ' INPUT AS NORMALLY CLOSED
    Public Const BATm As UShort = &H0         ' UNSWITCHED
    Public Const BATp As UShort = &H2000         ' SWITCHED
    ''' <summary>
    ''' The delay uses bits 14-15, where DLY10SEC equals DLY1SEC Or DLY5SEC, so mask with &amp;HC000
    ''' before comparing. For example, LAT Or WRN Or RUN Or NRMLYCLOS Or DLY5SEC gives
    ''' &amp;H80+&amp;H200+&amp;H400+&amp;H1000+&amp;H8000 = &amp;H9680.
    ''' </summary>
    Public Const DLY0SEC As UShort = &H0         ' DELAY 0 SEC
    Public Const DLY1SEC As UShort = &H4000         ' DELAY 1 SECS
    Public Const DLY5SEC As UShort = &H8000         ' DELAY 5 SECS
    Public Const DLY10SEC As UShort = &HC000         ' DELAY 10 SECS
    Public Const DEFINPRM As UShort = &H4363
    Public Const DEFOUTPRM As UShort = &H0          ' ENERGIZED,LEVEL,ALLTIMES,CONTACTORLESS
#End Region

#Region "Dimension defines"
#Region "Constant definitions"
    ''' <summary>
    ''' Sender type codes run from 0 to 15, so each one fits in four bits and stays clear of every
    ''' flag below, all of which start at bit 7 or higher.
    ''' </summary>
    Public Const NONE As UShort = 0
    Public Const OILPRESSSND1 As UShort = 1
    Public Const OILPRESSSND2 As UShort = 2
    Public Const ENGTEMPSND1 As UShort = 3
    Public Const ENGTEMPSND2 As UShort = 4
    Public Const FUELLEVELSND1 As UShort = 5
    Public Const FUELLEVELSND2 As UShort = 6
    Public Const OILTEMPSND1 As UShort = 7
    Public Const OILTEMPSND2 As UShort = 8
    Public Const CANOPYTEMPSND1 As UShort = 9
    Public Const CANOPYTEMPSND2 As UShort = 10
    Public Const AMBIENTTMPSND1 As UShort = 11
    Public Const AMBIENTTMPSND2 As UShort = 12
    Public Const PRESSURESND As UShort = 13
    Public Const TEMPERATURESND As UShort = 14
    Public Const PERCENTAGESND As UShort = 15

#End Region

#Region "Input dimension defines"
    ''' <summary>
    ''' The input layout reuses bits 7-15 with different meanings from the general layout above, so
    ''' the same word must never be decoded with both sets of constants.
    ''' </summary>
    Public Const INTYPE As UShort = &H0
    Public Const SHUTDOWNALM As UShort = &H0   ' SHUTDOWN ALARM
    Public Const LOADDUMPALM As UShort = &H80   ' LOADDUMP ALARM
    Public Const ALWAYS As UShort = &H0   ' EACH STATE
    Public Const ONENGRUN As UShort = &H100   ' ONLY IN RUN STATE
    Public Const AFTERHOLDOFF As UShort = &H200   ' ONLY IN AFT RUN STATE  (SCANIA MEP)
    Public Const NOTUSED As UShort = &H0
    ''' <summary>
    ''' Bits 10-11 form a field in which NOTUSED is 0 and WRNIFOPEN sets both bits. (word And
    ''' SHDIFOPEN) &lt;&gt; 0 is therefore also true for WRNIFOPEN, so compare (word And &amp;HC00)
    ''' against each value instead.
    ''' </summary>
    Public Const SHDIFOPEN As UShort = &H400   ' SHUTDOWN ON INIT POS
    Public Const LDDIFOPEN As UShort = &H800   ' LOADDUMP ON INIT POS
    Public Const WRNIFOPEN As UShort = &HC00   ' WARNING ON INIT POS
    ''' <summary>
    ''' Bits 12-15 are four independent enable flags, so any combination may be set together and
    ''' each can be tested on its own with And.
    ''' </summary>
    Public Const LOWSHDEN As UShort = &H1000   ' LOW SHUTDOWN ENABLED  (SCANIA MEP)
    Public Const LOWWRNEN As UShort = &H2000   ' LOW WARNING ENABLED   (SCANIA MEP)
    Public Const HIGHSHDEN As UShort = &H4000   ' HIGH SHUTDOWN ENABLED  (SCANIA MEP)
    Public Const HIGHWRNEN As UShort = &H8000   ' HIGH WARNING ENABLED   (SCANIA MEP)
#End Region

    ''' <summary>
    ''' These arrays are Shared ReadOnly with no initializer, so the reference can only be set in a
    ''' Shared constructor, and any indexing before then throws NullReferenceException.
    ''' </summary>
    Private Shared ReadOnly EnglishPgmNameStringTable As String()
    Private Shared ReadOnly EnglishCnfPgmStringTable As String()
    Private Shared ReadOnly EnglishElectPgmStringTable As String()
    Private Shared ReadOnly EnglishEngPgmStringTable As String()
    Private Shared ReadOnly EnglishRtcPgmStringTable As String()
    Private Shared ReadOnly EnglishWeeklyPgmStringTable As String()
    Private Shared ReadOnly EnglishSendChPgmStringTable As String()
    Private Shared ReadOnly EnglishIndefPgmStringTable As String()
    Private Shared ReadOnly EnglishOutdefPgmStringTable As String()
    Private Shared ReadOnly EnglishGsmPgmStringTable As String()
    Private Shared ReadOnly EnglishTcpIpPgmStringTable As String()
    Private Shared ReadOnly EnglishSynchPgmStringTable As String()
    Private Shared ReadOnly EnglishCalibPgmStringTable As String()
    Private Shared ReadOnly EnglishStatStringTable As String()
    Private Shared ReadOnly EnglishAlarmStringTable As String()
    Private Shared ReadOnly EnglishSmsStringTable As String()
    Private Shared ReadOnly EnglishJ1939TxtStringTable As String()
    Private Shared ReadOnly EnglishJ1939SpnStringTable As String()
    Private Shared ReadOnly EnglishJ1939FmiStringTable As String()

#Region "Print dimension defines"
    ''' <summary>
    ''' Bits 0-3 of a display descriptor hold a scale code: values 0 to 5 for one group and 8 to 10
    ''' for the other, with 6 and 7 unused.
    ''' </summary>
    Private Const BX1 As UInteger = &H0
    Private Const BX2 As UInteger = &H1
    Private Const BX4 As UInteger = &H2
    Private Const BX5 As UInteger = &H3
    Private Const BX10 As UInteger = &H4
    Private Const BX20 As UInteger = &H5

    Private Const BX01 As UInteger = &H8
    Private Const BX02 As UInteger = &H9
    Private Const BX05 As UInteger = &HA

    ''' <summary>
    ''' The unit code sits in bits 8-12 as a value from &amp;H00 to &amp;H14 shifted left by 8, so
    ''' (d &gt;&gt; 8) And &amp;H1F recovers it.
    ''' </summary>
    Private Const NoUNIT As UInteger = &H0
    Private Const uV As UInteger = &H100
    Private Const uA As UInteger = &H200
    Private Const uVDC As UInteger = &H300
    Private Const uHZ As UInteger = &H400
    Private Const uRPM As UInteger = &H500
    Private Const uBAR As UInteger = &H600
    Private Const uCENT As UInteger = &H700
    Private Const uPERCENT As UInteger = &H800
    Private Const uKW As UInteger = &H900
    Private Const uKVAR As UInteger = &HA00
    Private Const uKVA As UInteger = &HB00
    Private Const uSEC As UInteger = &HC00
    Private Const uMIN As UInteger = &HD00
    Private Const uHOUR As UInteger = &HE00
    Private Const uDAY As UInteger = &HF00
    Private Const uMONTH As UInteger = &H1000
    Private Const uYEAR As UInteger = &H1100
    Private Const uOHM As Integer = &H1200
    Private Const uDEGREE As Integer = &H1300
    Private Const uLTS As Integer = &H1400

    ''' <summary>
    ''' Bits 16-20 select a subfield of the stored value: 0 to 15 pick a single bit, &amp;H10 to
    ''' &amp;H1B the nibble and digit selectors, &amp;H1C and &amp;H1D a byte, and &amp;H1E the
    ''' whole word.
    ''' </summary>
    Private Const BIT0 As UInteger = &H0
    Private Const BIT1 As UInteger = &H10000
    Private Const BIT2 As UInteger = &H20000
    Private Const BIT3 As UInteger = &H30000
    Private Const BIT4 As UInteger = &H40000
    Private Const BIT5 As UInteger = &H50000
    Private Const BIT6 As UInteger = &H60000
    Private Const BIT7 As UInteger = &H70000
    Private Const BIT8 As UInteger = &H80000
    Private Const BIT9 As UInteger = &H90000
    Private Const BIT10 As UInteger = &HA0000
    Private Const BIT11 As UInteger = &HB0000
    Private Const BIT12 As UInteger = &HC0000
    Private Const BIT13 As UInteger = &HD0000
    Private Const BIT14 As UInteger = &HE0000
    Private Const BIT15 As UInteger = &HF0000

    Private Const LSDLNL As UInteger = &H100000
    Private Const MSDLNL As UInteger = &H110000
    Private Const LSDMNL As UInteger = &H120000
    Private Const MSDMNL As UInteger = &H130000
    Private Const LSDLNM As UInteger = &H140000
    Private Const MSDLNM As UInteger = &H150000
    Private Const LSDMNM As UInteger = &H160000
    Private Const MSDMNM As UInteger = &H170000
    Private Const LSNL As UInteger = &H180000
    Private Const MSNL As UInteger = &H190000
    Private Const LSNH As UInteger = &H1A0000
    Private Const MSNH As UInteger = &H1B0000

    Private Const LSB As UInteger = &H1C0000
    Private Const MSB As UInteger = &H1D0000

    Private Const WORD As UInteger = &H1E0000

    ''' <summary>
    ''' Bits 24-25 carry the level, with 3 meaning hidden.
    ''' </summary>
    Private Const LEV_1 As UInteger = &H0
    Private Const LEV_2 As UInteger = &H1000000
    Private Const LEV_3 As UInteger = &H2000000
    Private Const HIDDEN As UInteger = &H3000000

    ''' <summary>
    ''' Bits 28-29 carry the access mode. For example, BX10 Or uRPM Or WORD Or LEV_2 Or RW =
    ''' &amp;H4+&amp;H500+&amp;H1E0000+&amp;H1000000+&amp;H10000000 = &amp;H111E0504, and each field
    ''' is recovered by shifting right and masking.
    ''' </summary>
    Private Const RO As UInteger = &H0
    Private Const RW As UInteger = &H10000000
    Private Const PP As UInteger = &H20000000
#End Region
#End Region
#End Region

    ''' <summary>
    ''' These are two-dimensional arrays, so the row and column counts come from GetLength(0) and
    ''' GetLength(1), not Length. Like the string tables, they hold Nothing until the Shared
    ''' constructor assigns them.
    ''' </summary>
    Private Shared ReadOnly Program_CNF_Table As UInteger(,)
    Private Shared ReadOnly Program_ELC_Table As UInteger(,)
    Private Shared ReadOnly Program_ENG_Table As UInteger(,)
    Private Shared ReadOnly Program_WEE_Table As UInteger(,)
    Private Shared ReadOnly Program_SND_Table As UInteger(,)
    Private Shared ReadOnly Program_INP_Table As UInteger(,)
    Private Shared ReadOnly Program_OUT_Table As UInteger(,)
    Private Shared ReadOnly Program_LED_Table As UInteger(,)
    Private Shared ReadOnly Program_SID_Table As UInteger(,)
    Private Shared ReadOnly Program_SER_Table As UInteger(,)
    Private Shared ReadOnly Program_TL0_Table As UInteger(,)
    Private Shared ReadOnly Program_TL1_Table As UInteger(,)
    Private Shared ReadOnly Program_TL2_Table As UInteger(,)
    Private Shared ReadOnly Program_TL3_Table As UInteger(,)
    Private Shared ReadOnly Program_GSM_Table As UInteger(,)
    Private Shared ReadOnly Program_TCP_Table As UInteger(,)
    Private Shared ReadOnly Program_SYN_Table As UInteger(,)
    Private Shared ReadOnly Program_CLB_Table As UInteger(,)
    Private Shared ReadOnly J1939SPNTable As UShort()
    Private Shared ReadOnly EnglishANSIStringTable As String()
    Private Shared ReadOnly J1939EngineBrandTable As String()
    Private Shared ReadOnly J1939EngineTypeTable As String()
    Private Shared ReadOnly J1939VolvoTypeTable As String()
    Private Shared ReadOnly J1939ScaniaTypeTable As String()
    Private Shared ReadOnly ModemSelectionTable As String()
    Private Shared ReadOnly BaudSelectionTable As String()
    Private Shared ReadOnly UnitConstTable As String()
End Class
End Namespace
