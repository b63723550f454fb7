' Converts text between .NET strings and the byte codes of a display device, using two separate
' encodings. ChrToStr and StrToChr use a two-byte code in the range F800–FA18 for characters
' listed in DictChineseTable or DictTradChineseTable, and a single byte indexed into
' ArrRussianTable for the rest. CnvrtHexStr and CnvrtByteToString do the per-character dictionary
' lookups for that pair. ChrToStrDtkm and StrToChrDtkm use a second layout: byte 0 carries one
' high byte (0 or 4) shared by the whole string, and each later byte carries the low byte of one
' UTF-16 character. The tables are instance fields that this code only reads, and failures inside
' the Try blocks come back as an empty string or a byte array rather than an exception.
Option Explicit On
Imports System.Text

Namespace D9001D
Public Class CommonFunctions

#Region "Conversion Dictionary Initializations"
    ''' <summary>
    ''' Maps a UTF-16 code unit, written as four uppercase hex digits, to its two-byte device code,
    ''' also as four hex digits. Keys are in ascending order and values rise by one per entry from
    ''' F800 to FA18, so each device code belongs to exactly one key. The hex strings must stay
    ''' uppercase because CnvrtHexStr and CnvrtByteToString build their lookup strings with VB Hex,
    ''' which returns uppercase digits.
    ''' </summary>
    Private DictChineseTable As New Dictionary(Of String, String) From { _
    {"0000", "F800"}, _
    {"4E00", "F801"}, _
    {"4E0A", "F802"}, _
    {"4E0B", "F803"}, _
    {"4E0D", "F804"}, _
    {"4E0E", "F805"}, _
    {"4E2A", "F806"}, _
    {"4E2D", "F807"}, _
    {"4E32", "F808"}, _
    {"4E3B", "F809"}, _
    {"4E49", "F80A"}, _
    {"4E4B", "F80B"}, _
    {"4E58", "F80C"}, _
    {"4E8B", "F80D"}, _
    {"4E8C", "F80E"}, _
    {"4E8E", "F80F"}, _
    {"4E91", "F810"}, _
    {"4E92", "F811"}, _
    {"4E94", "F812"}, _
    {"4EC5", "F813"}, _
    {"4ECE", "F814"}, _
    {"4EE3", "F815"}, _
    {"4EE4", "F816"}, _
    {"4EE5", "F817"}, _
    {"4EEA", "F818"}, _
    {"4EF6", "F819"}, _
    {"4EFD", "F81A"}, _
    {"4F18", "F81B"}, _
    {"4F1A", "F81C"}, _
    {"4F20", "F81D"}, _
    {"4F3A", "F81E"}, _
    {"4F4D", "F81F"}, _
    {"4F4E", "F820"}, _
    {"4F4F", "F821"}, _
    {"4F53", "F822"}, _
    {"4F5C", "F823"}, _
    {"4F7F", "F824"}, _
    {"4F9B", "F825"}, _
    {"4FDD", "F826"}, _
    {"4FE1", "F827"}, _
    {"4FEE", "F828"}, _
    {"5019", "F829"}, _
    {"503C", "F82A"}, _
    {"504F", "F82B"}, _
    {"505C", "F82C"}, _
    {"5141", "F82D"}, _
    {"5145", "F82E"}, _
    {"5148", "F82F"}, _
    {"5149", "F830"}, _
    {"5165", "F831"}, _
    {"516D", "F832"}, _
    {"5173", "F833"}, _
    {"5176", "F834"}, _
    {"5185", "F835"}, _
    {"518C", "F836"}, _
    {"518D", "F837"}, _
    {"5199", "F838"}, _
    {"51B2", "F839"}, _
    {"51B7", "F83A"}, _
    {"51C6", "F83B"}, _
    {"51CF", "F83C"}, _
    {"51E0", "F83D"}, _
    {"51F8", "F83E"}, _
    {"51FA", "F83F"}, _
    {"5206", "F840"}, _
    {"5207", "F841"}, _
    {"5212", "F842"}, _
    {"5217", "F843"}, _
    {"521D", "F844"}, _
    {"5220", "F845"}, _
    {"522B", "F846"}, _
    {"5230", "F847"}, _
    {"5236", "F848"}, _
    {"5237", "F849"}, _
    {"523B", "F84A"}, _
    {"524D", "F84B"}, _
    {"529B", "F84C"}, _
    {"529F", "F84D"}, _
    {"52A0", "F84E"}, _
    {"52A1", "F84F"}, _
    {"52A8", "F850"}, _
    {"52A9", "F851"}, _
    {"52B1", "F852"}, _
    {"52BF", "F853"}, _
    {"5316", "F854"}, _
    {"5339", "F855"}, _
    {"533A", "F856"}, _
    {"5347", "F857"}, _
    {"5355", "F858"}, _
    {"5361", "F859"}, _
    {"5373", "F85A"}, _
    {"5374", "F85B"}, _
    {"5378", "F85C"}, _
    {"5382", "F85D"}, _
    {"538B", "F85E"}, _
    {"539F", "F85F"}, _
    {"53BB", "F860"}, _
    {"53C2", "F861"}, _
    {"53CA", "F862"}, _
    {"53CC", "F863"}, _
    {"53CD", "F864"}, _
    {"53D1", "F865"}, _
    {"53D6", "F866"}, _
    {"53D7", "F867"}, _
    {"53D8", "F868"}, _
    {"53E3", "F869"}, _
    {"53E6", "F86A"}, _
    {"53ED", "F86B"}, _
    {"53F0", "F86C"}, _
    {"53F3", "F86D"}, _
    {"53F7", "F86E"}, _
    {"5408", "F86F"}, _
    {"540C", "F870"}, _
    {"540D", "F871"}, _
    {"540E", "F872"}, _
    {"5411", "F873"}, _
    {"5417", "F874"}, _
    {"542F", "F875"}, _
    {"544A", "F876"}, _
    {"5458", "F877"}, _
    {"5468", "F878"}, _
    {"547D", "F879"}, _
    {"548C", "F87A"}, _
    {"54C1", "F87B"}, _
    {"54CD", "F87C"}, _
    {"5587", "F87D"}, _
    {"55B7", "F87E"}, _
    {"5634", "F87F"}, _
    {"5668", "F880"}, _
    {"56DB", "F881"}, _
    {"56DE", "F882"}, _
    {"56E0", "F883"}, _
    {"5708", "F884"}, _
    {"5728", "F885"}, _
    {"5730", "F886"}, _
    {"5740", "F887"}, _
    {"5747", "F888"}, _
    {"5757", "F889"}, _
    {"5782", "F88A"}, _
    {"578B", "F88B"}, _
    {"57DF", "F88C"}, _
    {"57FA", "F88D"}, _
    {"5883", "F88E"}, _
    {"589E", "F88F"}, _
    {"5904", "F890"}, _
    {"5907", "F891"}, _
    {"590D", "F892"}, _
    {"5916", "F893"}, _
    {"591A", "F894"}, _
    {"591F", "F895"}, _
    {"5927", "F896"}, _
    {"5929", "F897"}, _
    {"592A", "F898"}, _
    {"5931", "F899"}, _
    {"597D", "F89A"}, _
    {"59CB", "F89B"}, _
    {"5B50", "F89C"}, _
    {"5B57", "F89D"}, _
    {"5B58", "F89E"}, _
    {"5B83", "F89F"}, _
    {"5B89", "F8A0"}, _
    {"5B8C", "F8A1"}, _
    {"5B9A", "F8A2"}, _
    {"5B9E", "F8A3"}, _
    {"5BA2", "F8A4"}, _
    {"5BB9", "F8A5"}, _
    {"5BC6", "F8A6"}, _
    {"5BF9", "F8A7"}, _
    {"5BFB", "F8A8"}, _
    {"5BFF", "F8A9"}, _
    {"5C06", "F8AA"}, _
    {"5C0F", "F8AB"}, _
    {"5C11", "F8AC"}, _
    {"5C1D", "F8AD"}, _
    {"5C31", "F8AE"}, _
    {"5C3E", "F8AF"}, _
    {"5C4F", "F8B0"}, _
    {"5C55", "F8B1"}, _
    {"5CF0", "F8B2"}, _
    {"5DC5", "F8B3"}, _
    {"5DE5", "F8B4"}, _
    {"5DE6", "F8B5"}, _
    {"5DEE", "F8B6"}, _
    {"5DF2", "F8B7"}, _
    {"5E03", "F8B8"}, _
    {"5E10", "F8B9"}, _
    {"5E26", "F8BA"}, _
    {"5E38", "F8BB"}, _
    {"5E45", "F8BC"}, _
    {"5E55", "F8BD"}, _
    {"5E73", "F8BE"}, _
    {"5E74", "F8BF"}, _
    {"5E76", "F8C0"}, _
    {"5E8F", "F8C1"}, _
    {"5E94", "F8C2"}, _
    {"5E9F", "F8C3"}, _
    {"5EA6", "F8C4"}, _
    {"5EF6", "F8C5"}, _
    {"5F00", "F8C6"}, _
    {"5F02", "F8C7"}, _
    {"5F0F", "F8C8"}, _
    {"5F3A", "F8C9"}, _
    {"5F53", "F8CA"}, _
    {"5F55", "F8CB"}, _
    {"5F85", "F8CC"}, _
    {"5F97", "F8CD"}, _
    {"5FC3", "F8CE"}, _
    {"5FC6", "F8CF"}, _
    {"5FD7", "F8D0"}, _
    {"5FEB", "F8D1"}, _
    {"6001", "F8D2"}, _
    {"6020", "F8D3"}, _
    {"6025", "F8D4"}, _
    {"6027", "F8D5"}, _
    {"603B", "F8D6"}, _
    {"6062", "F8D7"}, _
    {"606F", "F8D8"}, _
    {"60A8", "F8D9"}, _
    {"611F", "F8DA"}, _
    {"6210", "F8DB"}, _
    {"6211", "F8DC"}, _
    {"6216", "F8DD"}, _
    {"6218", "F8DE"}, _
    {"6237", "F8DF"}, _
    {"6240", "F8E0"}, _
    {"6247", "F8E1"}, _
    {"624B", "F8E2"}, _
    {"6251", "F8E3"}, _
    {"6253", "F8E4"}, _
    {"6269", "F8E5"}, _
    {"626D", "F8E6"}, _
    {"627C", "F8E7"}, _
    {"627E", "F8E8"}, _
    {"6291", "F8E9"}, _
    {"62A4", "F8EA"}, _
    {"62A5", "F8EB"}, _
    {"62C9", "F8EC"}, _
    {"62D3", "F8ED"}, _
    {"62DF", "F8EE"}, _
    {"62E9", "F8EF"}, _
    {"62FE", "F8F0"}, _
    {"6301", "F8F1"}, _
    {"6307", "F8F2"}, _
    {"632F", "F8F3"}, _
    {"6362", "F8F4"}, _
    {"636E", "F8F5"}, _
    {"6388", "F8F6"}, _
    {"6392", "F8F7"}, _
    {"63A2", "F8F8"}, _
    {"63A5", "F8F9"}, _
    {"63A7", "F8FA"}, _
    {"63A8", "F8FB"}, _
    {"63A9", "F8FC"}, _
    {"63D0", "F8FD"}, _
    {"63D2", "F8FE"}, _
    {"641C", "F8FF"}, _
    {"652F", "F900"}, _
    {"6536", "F901"}, _
    {"6539", "F902"}, _
    {"653E", "F903"}, _
    {"6545", "F904"}, _
    {"6548", "F905"}, _
    {"6570", "F906"}, _
    {"6574", "F907"}, _
    {"6597", "F908"}, _
    {"6599", "F909"}, _
    {"65AD", "F90A"}, _
    {"65B0", "F90B"}, _
    {"65B9", "F90C"}, _
    {"65E0", "F90D"}, _
    {"65E5", "F90E"}, _
    {"65F6", "F90F"}, _
    {"661F", "F910"}, _
    {"662F", "F911"}, _
    {"663E", "F912"}, _
    {"6676", "F913"}, _
    {"667A", "F914"}, _
    {"6682", "F915"}, _
    {"66F2", "F916"}, _
    {"66F4", "F917"}, _
    {"66FF", "F918"}, _
    {"6700", "F919"}, _
    {"6708", "F91A"}, _
    {"6709", "F91B"}, _
    {"670D", "F91C"}, _
    {"671F", "F91D"}, _
    {"672A", "F91E"}, _
    {"672C", "F91F"}, _
    {"673A", "F920"}, _
    {"6743", "F921"}, _
    {"6761", "F922"}, _
    {"6765", "F923"}, _
    {"677F", "F924"}, _
    {"6781", "F925"}, _
    {"67C4", "F926"}, _
    {"67E5", "F927"}, _
    {"6807", "F928"}, _
    {"6821", "F929"}, _
    {"6837", "F92A"}, _
    {"6848", "F92B"}, _
    {"68B0", "F92C"}, _
    {"68C0", "F92D"}, _
    {"68D2", "F92E"}, _
    {"6A21", "F92F"}, _
    {"6B21", "F930"}, _
    {"6B47", "F931"}, _
    {"6B62", "F932"}, _
    {"6B63", "F933"}, _
    {"6B65", "F934"}, _
    {"6B67", "F935"}, _
    {"6B7B", "F936"}, _
    {"6BCD", "F937"}, _
    {"6BCF", "F938"}, _
    {"6BD4", "F939"}, _
    {"6BD5", "F93A"}, _
    {"6C14", "F93B"}, _
    {"6C34", "F93C"}, _
    {"6C42", "F93D"}, _
    {"6C60", "F93E"}, _
    {"6CA1", "F93F"}, _
    {"6CB9", "F940"}, _
    {"6CD5", "F941"}, _
    {"6CE2", "F942"}, _
    {"6CE8", "F943"}, _
    {"6CF5", "F944"}, _
    {"6D3B", "F945"}, _
    {"6D41", "F946"}, _
    {"6D4B", "F947"}, _
    {"6D4E", "F948"}, _
    {"6D88", "F949"}, _
    {"6DA1", "F94A"}, _
    {"6DB2", "F94B"}, _
    {"6DFB", "F94C"}, _
    {"6E05", "F94D"}, _
    {"6E29", "F94E"}, _
    {"6E38", "F94F"}, _
    {"6E90", "F950"}, _
    {"6EA2", "F951"}, _
    {"6EDA", "F952"}, _
    {"6EDE", "F953"}, _
    {"6EE4", "F954"}, _
    {"6F2B", "F955"}, _
    {"6FC0", "F956"}, _
    {"706F", "F957"}, _
    {"70B9", "F958"}, _
    {"70C1", "F959"}, _
    {"70E7", "F95A"}, _
    {"70ED", "F95B"}, _
    {"71C3", "F95C"}, _
    {"7248", "F95D"}, _
    {"724C", "F95E"}, _
    {"7259", "F95F"}, _
    {"7279", "F960"}, _
    {"72B6", "F961"}, _
    {"7387", "F962"}, _
    {"73AF", "F963"}, _
    {"73B0", "F964"}, _
    {"7406", "F965"}, _
    {"74F6", "F966"}, _
    {"7528", "F967"}, _
    {"7529", "F968"}, _
    {"7535", "F969"}, _
    {"7559", "F96A"}, _
    {"767D", "F96B"}, _
    {"767E", "F96C"}, _
    {"7684", "F96D"}, _
    {"76CA", "F96E"}, _
    {"76D7", "F96F"}, _
    {"76EE", "F970"}, _
    {"76F8", "F971"}, _
    {"77E2", "F972"}, _
    {"77E5", "F973"}, _
    {"77E9", "F974"}, _
    {"77ED", "F975"}, _
    {"7801", "F976"}, _
    {"786C", "F977"}, _
    {"786E", "F978"}, _
    {"788D", "F979"}, _
    {"78C1", "F97A"}, _
    {"793A", "F97B"}, _
    {"7981", "F97C"}, _
    {"79D2", "F97D"}, _
    {"79EF", "F97E"}, _
    {"79F0", "F97F"}, _
    {"79FB", "F980"}, _
    {"7A0B", "F981"}, _
    {"7A33", "F982"}, _
    {"7A7A", "F983"}, _
    {"7A81", "F984"}, _
    {"7A83", "F985"}, _
    {"7AD9", "F986"}, _
    {"7AEF", "F987"}, _
    {"7B26", "F988"}, _
    {"7B2C", "F989"}, _
    {"7B49", "F98A"}, _
    {"7B54", "F98B"}, _
    {"7BA1", "F98C"}, _
    {"7BB1", "F98D"}, _
    {"7C7B", "F98E"}, _
    {"7CFB", "F98F"}, _
    {"7D20", "F990"}, _
    {"7D22", "F991"}, _
    {"7D27", "F992"}, _
    {"7EA7", "F993"}, _
    {"7EBF", "F994"}, _
    {"7EC4", "F995"}, _
    {"7ECF", "F996"}, _
    {"7ED3", "F997"}, _
    {"7ED5", "F998"}, _
    {"7EDC", "F999"}, _
    {"7EDF", "F99A"}, _
    {"7EE7", "F99B"}, _
    {"7EEA", "F99C"}, _
    {"7EED", "F99D"}, _
    {"7EF4", "F99E"}, _
    {"7F16", "F99F"}, _
    {"7F38", "F9A0"}, _
    {"7F51", "F9A1"}, _
    {"7F69", "F9A2"}, _
    {"7F6E", "F9A3"}, _
    {"8010", "F9A4"}, _
    {"8017", "F9A5"}, _
    {"8026", "F9A6"}, _
    {"8054", "F9A7"}, _
    {"80CC", "F9A8"}, _
    {"80FD", "F9A9"}, _
    {"8131", "F9AA"}, _
    {"81EA", "F9AB"}, _
    {"8282", "F9AC"}, _
    {"843D", "F9AD"}, _
    {"84C4", "F9AE"}, _
    {"8702", "F9AF"}, _
    {"884C", "F9B0"}, _
    {"8861", "F9B1"}, _
    {"8865", "F9B2"}, _
    {"8868", "F9B3"}, _
    {"88AB", "F9B4"}, _
    {"88C5", "F9B5"}, _
    {"895F", "F9B6"}, _
    {"8981", "F9B7"}, _
    {"89C8", "F9B8"}, _
    {"89D2", "F9B9"}, _
    {"89E3", "F9BA"}, _
    {"89E6", "F9BB"}, _
    {"8A00", "F9BC"}, _
    {"8B66", "F9BD"}, _
    {"8BA1", "F9BE"}, _
    {"8BA4", "F9BF"}, _
    {"8BAF", "F9C0"}, _
    {"8BB0", "F9C1"}, _
    {"8BB8", "F9C2"}, _
    {"8BBE", "F9C3"}, _
    {"8BC1", "F9C4"}, _
    {"8BD5", "F9C5"}, _
    {"8BDD", "F9C6"}, _
    {"8BED", "F9C7"}, _
    {"8BEF", "F9C8"}, _
    {"8BF7", "F9C9"}, _
    {"8BFB", "F9CA"}, _
    {"8C03", "F9CB"}, _
    {"8C10", "F9CC"}, _
    {"8D1F", "F9CD"}, _
    {"8D25", "F9CE"}, _
    {"8D85", "F9CF"}, _
    {"8D8B", "F9D0"}, _
    {"8DB3", "F9D1"}, _
    {"8DC3", "F9D2"}, _
    {"8DEF", "F9D3"}, _
    {"8E0F", "F9D4"}, _
    {"8F6C", "F9D5"}, _
    {"8F6E", "F9D6"}, _
    {"8F6F", "F9D7"}, _
    {"8F74", "F9D8"}, _
    {"8F7D", "F9D9"}, _
    {"8F85", "F9DA"}, _
    {"8F93", "F9DB"}, _
    {"8FA8", "F9DC"}, _
    {"8FBE", "F9DD"}, _
    {"8FC7", "F9DE"}, _
    {"8FD0", "F9DF"}, _
    {"8FDB", "F9E0"}, _
    {"8FDC", "F9E1"}, _
    {"8FDE", "F9E2"}, _
    {"8FDF", "F9E3"}, _
    {"9000", "F9E4"}, _
    {"9001", "F9E5"}, _
    {"9006", "F9E6"}, _
    {"9012", "F9E7"}, _
    {"901A", "F9E8"}, _
    {"901F", "F9E9"}, _
    {"9053", "F9EA"}, _
    {"9057", "F9EB"}, _
    {"90AE", "F9EC"}, _
    {"90E8", "F9ED"}, _
    {"90FD", "F9EE"}, _
    {"914D", "F9EF"}, _
    {"91C7", "F9F0"}, _
    {"91CA", "F9F1"}, _
    {"91CD", "F9F2"}, _
    {"91CF", "F9F3"}, _
    {"949F", "F9F4"}, _
    {"94FE", "F9F5"}, _
    {"9501", "F9F6"}, _
    {"9519", "F9F7"}, _
    {"952E", "F9F8"}, _
    {"95E8", "F9F9"}, _
    {"95EA", "F9FA"}, _
    {"95ED", "F9FB"}, _
    {"95F4", "F9FC"}, _
    {"95F8", "F9FD"}, _
    {"9600", "F9FE"}, _
    {"9605", "F9FF"}, _
    {"9632", "FA00"}, _
    {"964D", "FA01"}, _
    {"9650", "FA02"}, _
    {"9664", "FA03"}, _
    {"9694", "FA04"}, _
    {"969C", "FA05"}, _
    {"96E8", "FA06"}, _
    {"96F6", "FA07"}, _
    {"9700", "FA08"}, _
    {"9707", "FA09"}, _
    {"9759", "FA0A"}, _
    {"975E", "FA0B"}, _
    {"9762", "FA0C"}, _
    {"97F3", "FA0D"}, _
    {"9875", "FA0E"}, _
    {"9879", "FA0F"}, _
    {"987A", "FA10"}, _
    {"9884", "FA11"}, _
    {"9891", "FA12"}, _
    {"98CE", "FA13"}, _
    {"98DE", "FA14"}, _
    {"9A6C", "FA15"}, _
    {"9AD8", "FA16"}, _
    {"9E23", "FA17"}, _
    {"9ED8", "FA18"}}

    ''' <summary>
    ''' Same format as DictChineseTable, with its own set of keys, over the same value range
    ''' F800–FA18. CnvrtHexStr checks it only when DictChineseTable lacks the key. CnvrtByteToString
    ''' decodes only through DictChineseTable, so a code produced from this table reads back as the
    ''' DictChineseTable key that holds the same value.
    ''' </summary>
    Private DictTradChineseTable As New Dictionary(Of String, String) From _
        {{"0000", "F800"}, _
            {"4E00", "F801"}, _
            {"4E09", "F802"}, _
            {"4E0A", "F803"}, _
            {"4E0B", "F804"}, _
            {"4E0D", "F805"}, _
            {"4E26", "F806"}, _
            {"4E2D", "F807"}, _
            {"4E32", "F808"}, _
            {"4E3B", "F809"}, _
            {"4E4B", "F80A"}, _
            {"4E58", "F80B"}, _
            {"4E59", "F80C"}, _
            {"4E8B", "F80D"}, _
            {"4E8C", "F80E"}, _
            {"4E92", "F80F"}, _
            {"4E94", "F810"}, _
            {"4EE3", "F811"}, _
            {"4EE4", "F812"}, _
            {"4EE5", "F813"}, _
            {"4EF6", "F814"}, _
            {"4EFD", "F815"}, _
            {"4F3A", "F816"}, _
            {"4F4D", "F817"}, _
            {"4F4E", "F818"}, _
            {"4F4F", "F819"}, _
            {"4F5C", "F81A"}, _
            {"4F7F", "F81B"}, _
            {"4F86", "F81C"}, _
            {"4F9B", "F81D"}, _
            {"4FDD", "F81E"}, _
            {"4FE1", "F81F"}, _
            {"4FEE", "F820"}, _
            {"500B", "F821"}, _
            {"5019", "F822"}, _
            {"503C", "F823"}, _
            {"504F", "F824"}, _
            {"505C", "F825"}, _
            {"5099", "F826"}, _
            {"50B3", "F827"}, _
            {"50C5", "F828"}, _
            {"5100", "F829"}, _
            {"512A", "F82A"}, _
            {"5141", "F82B"}, _
            {"5143", "F82C"}, _
            {"5145", "F82D"}, _
            {"5148", "F82E"}, _
            {"5149", "F82F"}, _
            {"5165", "F830"}, _
            {"5167", "F831"}, _
            {"516D", "F832"}, _
            {"5176", "F833"}, _
            {"518A", "F834"}, _
            {"518D", "F835"}, _
            {"51B7", "F836"}, _
            {"51F8", "F837"}, _
            {"51FA", "F838"}, _
            {"5206", "F839"}, _
            {"5207", "F83A"}, _
            {"5217", "F83B"}, _
            {"521D", "F83C"}, _
            {"5225", "F83D"}, _
            {"522A", "F83E"}, _
            {"5230", "F83F"}, _
            {"5236", "F840"}, _
            {"5237", "F841"}, _
            {"523B", "F842"}, _
            {"524D", "F843"}, _
            {"529B", "F844"}, _
            {"529F", "F845"}, _
            {"52A0", "F846"}, _
            {"52A9", "F847"}, _
            {"52D5", "F848"}, _
            {"52D9", "F849"}, _
            {"52E2", "F84A"}, _
            {"52F5", "F84B"}, _
            {"5316", "F84C"}, _
            {"5339", "F84D"}, _
            {"5340", "F84E"}, _
            {"5347", "F84F"}, _
            {"5361", "F850"}, _
            {"5373", "F851"}, _
            {"5378", "F852"}, _
            {"537B", "F853"}, _
            {"539F", "F854"}, _
            {"53BB", "F855"}, _
            {"53C3", "F856"}, _
            {"53CA", "F857"}, _
            {"53CD", "F858"}, _
            {"53D6", "F859"}, _
            {"53D7", "F85A"}, _
            {"53E3", "F85B"}, _
            {"53E6", "F85C"}, _
            {"53ED", "F85D"}, _
            {"53F0", "F85E"}, _
            {"53F3", "F85F"}, _
            {"5408", "F860"}, _
            {"540C", "F861"}, _
            {"540D", "F862"}, _
            {"5411", "F863"}, _
            {"544A", "F864"}, _
            {"5468", "F865"}, _
            {"547D", "F866"}, _
            {"548C", "F867"}, _
            {"54C1", "F868"}, _
            {"54E1", "F869"}, _
            {"555F", "F86A"}, _
            {"5587", "F86B"}, _
            {"55AE", "F86C"}, _
            {"55CE", "F86D"}, _
            {"5617", "F86E"}, _
            {"5634", "F86F"}, _
            {"5668", "F870"}, _
            {"5674", "F871"}, _
            {"56DB", "F872"}, _
            {"56DE", "F873"}, _
            {"56E0", "F874"}, _
            {"5708", "F875"}, _
            {"5728", "F876"}, _
            {"5730", "F877"}, _
            {"5740", "F878"}, _
            {"5747", "F879"}, _
            {"5782", "F87A"}, _
            {"578B", "F87B"}, _
            {"57E0", "F87C"}, _
            {"57F7", "F87D"}, _
            {"57FA", "F87E"}, _
            {"5831", "F87F"}, _
            {"5883", "F880"}, _
            {"589E", "F881"}, _
            {"58D3", "F882"}, _
            {"58FD", "F883"}, _
            {"5916", "F884"}, _
            {"591A", "F885"}, _
            {"5920", "F886"}, _
            {"5927", "F887"}, _
            {"5929", "F888"}, _
            {"592A", "F889"}, _
            {"5931", "F88A"}, _
            {"597D", "F88B"}, _
            {"59CB", "F88C"}, _
            {"5B50", "F88D"}, _
            {"5B57", "F88E"}, _
            {"5B58", "F88F"}, _
            {"5B83", "F890"}, _
            {"5B89", "F891"}, _
            {"5B8C", "F892"}, _
            {"5B9A", "F893"}, _
            {"5BB9", "F894"}, _
            {"5BC6", "F895"}, _
            {"5BEB", "F896"}, _
            {"5C07", "F897"}, _
            {"5C0B", "F898"}, _
            {"5C0D", "F899"}, _
            {"5C0F", "F89A"}, _
            {"5C11", "F89B"}, _
            {"5C31", "F89C"}, _
            {"5C3E", "F89D"}, _
            {"5C55", "F89E"}, _
            {"5CF0", "F89F"}, _
            {"5DD4", "F8A0"}, _
            {"5DE5", "F8A1"}, _
            {"5DE6", "F8A2"}, _
            {"5DEE", "F8A3"}, _
            {"5DF2", "F8A4"}, _
            {"5E33", "F8A5"}, _
            {"5E36", "F8A6"}, _
            {"5E38", "F8A7"}, _
            {"5E45", "F8A8"}, _
            {"5E55", "F8A9"}, _
            {"5E73", "F8AA"}, _
            {"5E74", "F8AB"}, _
            {"5E7E", "F8AC"}, _
            {"5E8F", "F8AD"}, _
            {"5EA6", "F8AE"}, _
            {"5EE0", "F8AF"}, _
            {"5EE2", "F8B0"}, _
            {"5EF6", "F8B1"}, _
            {"5F0F", "F8B2"}, _
            {"5F37", "F8B3"}, _
            {"5F85", "F8B4"}, _
            {"5F8C", "F8B5"}, _
            {"5F97", "F8B6"}, _
            {"5F9E", "F8B7"}, _
            {"5FA9", "F8B8"}, _
            {"5FC3", "F8B9"}, _
            {"5FEB", "F8BA"}, _
            {"6020", "F8BB"}, _
            {"6025", "F8BC"}, _
            {"6027", "F8BD"}, _
            {"6062", "F8BE"}, _
            {"606F", "F8BF"}, _
            {"60A8", "F8C0"}, _
            {"611F", "F8C1"}, _
            {"614B", "F8C2"}, _
            {"6167", "F8C3"}, _
            {"61B6", "F8C4"}, _
            {"61C9", "F8C5"}, _
            {"6210", "F8C6"}, _
            {"6211", "F8C7"}, _
            {"6216", "F8C8"}, _
            {"6230", "F8C9"}, _
            {"6236", "F8CA"}, _
            {"6240", "F8CB"}, _
            {"6247", "F8CC"}, _
            {"624B", "F8CD"}, _
            {"6253", "F8CE"}, _
            {"626D", "F8CF"}, _
            {"627C", "F8D0"}, _
            {"627E", "F8D1"}, _
            {"6291", "F8D2"}, _
            {"62C9", "F8D3"}, _
            {"62D3", "F8D4"}, _
            {"62FE", "F8D5"}, _
            {"6301", "F8D6"}, _
            {"6307", "F8D7"}, _
            {"632F", "F8D8"}, _
            {"6388", "F8D9"}, _
            {"6392", "F8DA"}, _
            {"63A1", "F8DB"}, _
            {"63A2", "F8DC"}, _
            {"63A5", "F8DD"}, _
            {"63A7", "F8DE"}, _
            {"63A8", "F8DF"}, _
            {"63A9", "F8E0"}, _
            {"63D0", "F8E1"}, _
            {"63D2", "F8E2"}, _
            {"63DB", "F8E3"}, _
            {"63F4", "F8E4"}, _
            {"641C", "F8E5"}, _
            {"64B2", "F8E6"}, _
            {"64C7", "F8E7"}, _
            {"64DA", "F8E8"}, _
            {"64EC", "F8E9"}, _
            {"64F4", "F8EA"}, _
            {"652F", "F8EB"}, _
            {"6536", "F8EC"}, _
            {"6539", "F8ED"}, _
            {"6545", "F8EE"}, _
            {"6548", "F8EF"}, _
            {"6557", "F8F0"}, _
            {"6574", "F8F1"}, _
            {"6578", "F8F2"}, _
            {"6599", "F8F3"}, _
            {"65B0", "F8F4"}, _
            {"65B7", "F8F5"}, _
            {"65B9", "F8F6"}, _
            {"65BC", "F8F7"}, _
            {"65E5", "F8F8"}, _
            {"661F", "F8F9"}, _
            {"662F", "F8FA"}, _
            {"6642", "F8FB"}, _
            {"6676", "F8FC"}, _
            {"667A", "F8FD"}, _
            {"66F2", "F8FE"}, _
            {"66F4", "F8FF"}, _
            {"66FF", "F900"}, _
            {"6700", "F901"}, _
            {"6703", "F902"}, _
            {"6708", "F903"}, _
            {"6709", "F904"}, _
            {"670D", "F905"}, _
            {"671F", "F906"}, _
            {"672A", "F907"}, _
            {"672C", "F908"}, _
            {"673A", "F909"}, _
            {"677F", "F90A"}, _
            {"67C4", "F90B"}, _
            {"67E5", "F90C"}, _
            {"6821", "F90D"}, _
            {"6848", "F90E"}, _
            {"689D", "F90F"}, _
            {"68B0", "F910"}, _
            {"68D2", "F911"}, _
            {"6975", "F912"}, _
            {"6A19", "F913"}, _
            {"6A21", "F914"}, _
            {"6A23", "F915"}, _
            {"6A5F", "F916"}, _
            {"6AA2", "F917"}, _
            {"6B0A", "F918"}, _
            {"6B21", "F919"}, _
            {"6B47", "F91A"}, _
            {"6B62", "F91B"}, _
            {"6B63", "F91C"}, _
            {"6B65", "F91D"}, _
            {"6B67", "F91E"}, _
            {"6B7B", "F91F"}, _
            {"6BCD", "F920"}, _
            {"6BCF", "F921"}, _
            {"6BD4", "F922"}, _
            {"6C23", "F923"}, _
            {"6C34", "F924"}, _
            {"6C42", "F925"}, _
            {"6C60", "F926"}, _
            {"6C92", "F927"}, _
            {"6CB9", "F928"}, _
            {"6CD5", "F929"}, _
            {"6CE2", "F92A"}, _
            {"6CE8", "F92B"}, _
            {"6CF5", "F92C"}, _
            {"6D3B", "F92D"}, _
            {"6D41", "F92E"}, _
            {"6D88", "F92F"}, _
            {"6DB2", "F930"}, _
            {"6DFB", "F931"}, _
            {"6E05", "F932"}, _
            {"6E1B", "F933"}, _
            {"6E26", "F934"}, _
            {"6E2C", "F935"}, _
            {"6E90", "F936"}, _
            {"6E96", "F937"}, _
            {"6EA2", "F938"}, _
            {"6EAB", "F939"}, _
            {"6EEF", "F93A"}, _
            {"6EFE", "F93B"}, _
            {"6F2B", "F93C"}, _
            {"6FDF", "F93D"}, _
            {"6FFE", "F93E"}, _
            {"7121", "F93F"}, _
            {"71B1", "F940"}, _
            {"71C3", "F941"}, _
            {"71C8", "F942"}, _
            {"71D2", "F943"}, _
            {"720D", "F944"}, _
            {"7248", "F945"}, _
            {"724C", "F946"}, _
            {"7259", "F947"}, _
            {"7279", "F948"}, _
            {"72C0", "F949"}, _
            {"7387", "F94A"}, _
            {"7406", "F94B"}, _
            {"74B0", "F94C"}, _
            {"74F6", "F94D"}, _
            {"7528", "F94E"}, _
            {"7535", "F94F"}, _
            {"7559", "F950"}, _
            {"7562", "F951"}, _
            {"756B", "F952"}, _
            {"7570", "F953"}, _
            {"7576", "F954"}, _
            {"767C", "F955"}, _
            {"767D", "F956"}, _
            {"767E", "F957"}, _
            {"7684", "F958"}, _
            {"76CA", "F959"}, _
            {"76DC", "F95A"}, _
            {"76EE", "F95B"}, _
            {"76F8", "F95C"}, _
            {"77E5", "F95D"}, _
            {"77E9", "F95E"}, _
            {"77ED", "F95F"}, _
            {"786C", "F960"}, _
            {"78BA", "F961"}, _
            {"78BC", "F962"}, _
            {"78C1", "F963"}, _
            {"7919", "F964"}, _
            {"793A", "F965"}, _
            {"7981", "F966"}, _
            {"79D2", "F967"}, _
            {"79FB", "F968"}, _
            {"7A0B", "F969"}, _
            {"7A31", "F96A"}, _
            {"7A4D", "F96B"}, _
            {"7A69", "F96C"}, _
            {"7A7A", "F96D"}, _
            {"7A81", "F96E"}, _
            {"7ACA", "F96F"}, _
            {"7AD9", "F970"}, _
            {"7AEF", "F971"}, _
            {"7B2C", "F972"}, _
            {"7B49", "F973"}, _
            {"7B54", "F974"}, _
            {"7BA1", "F975"}, _
            {"7BB1", "F976"}, _
            {"7BC0", "F977"}, _
            {"7BE9", "F978"}, _
            {"7CFB", "F979"}, _
            {"7D1A", "F97A"}, _
            {"7D20", "F97B"}, _
            {"7D22", "F97C"}, _
            {"7D44", "F97D"}, _
            {"7D50", "F97E"}, _
            {"7D71", "F97F"}, _
            {"7D93", "F980"}, _
            {"7DAD", "F981"}, _
            {"7DB2", "F982"}, _
            {"7DCA", "F983"}, _
            {"7DD2", "F984"}, _
            {"7DDA", "F985"}, _
            {"7E3D", "F986"}, _
            {"7E5E", "F987"}, _
            {"7E7C", "F988"}, _
            {"7E8C", "F989"}, _
            {"7EC4", "F98A"}, _
            {"7F38", "F98B"}, _
            {"7F69", "F98C"}, _
            {"7F6E", "F98D"}, _
            {"7FA9", "F98E"}, _
            {"8010", "F98F"}, _
            {"8017", "F990"}, _
            {"8026", "F991"}, _
            {"806F", "F992"}, _
            {"80CC", "F993"}, _
            {"80FD", "F994"}, _
            {"8108", "F995"}, _
            {"812B", "F996"}, _
            {"81EA", "F997"}, _
            {"8207", "F998"}, _
            {"843D", "F999"}, _
            {"84C4", "F99A"}, _
            {"8655", "F99B"}, _
            {"865F", "F99C"}, _
            {"8702", "F99D"}, _
            {"87A2", "F99E"}, _
            {"884C", "F99F"}, _
            {"885D", "F9A0"}, _
            {"8861", "F9A1"}, _
            {"8868", "F9A2"}, _
            {"88AB", "F9A3"}, _
            {"88DC", "F9A4"}, _
            {"88DD", "F9A5"}, _
            {"88FD", "F9A6"}, _
            {"8907", "F9A7"}, _
            {"895F", "F9A8"}, _
            {"8981", "F9A9"}, _
            {"89BD", "F9AA"}, _
            {"89D2", "F9AB"}, _
            {"89F8", "F9AC"}, _
            {"8A00", "F9AD"}, _
            {"8A08", "F9AE"}, _
            {"8A0A", "F9AF"}, _
            {"8A18", "F9B0"}, _
            {"8A2D", "F9B1"}, _
            {"8A31", "F9B2"}, _
            {"8A66", "F9B3"}, _
            {"8A71", "F9B4"}, _
            {"8A8C", "F9B5"}, _
            {"8A8D", "F9B6"}, _
            {"8A9E", "F9B7"}, _
            {"8AA4", "F9B8"}, _
            {"8ABF", "F9B9"}, _
            {"8ACB", "F9BA"}, _
            {"8AE7", "F9BB"}, _
            {"8B66", "F9BC"}, _
            {"8B77", "F9BD"}, _
            {"8B80", "F9BE"}, _
            {"8B8A", "F9BF"}, _
            {"8CA0", "F9C0"}, _
            {"8CC7", "F9C1"}, _
            {"8D85", "F9C2"}, _
            {"8DA8", "F9C3"}, _
            {"8DB3", "F9C4"}, _
            {"8DEF", "F9C5"}, _
            {"8E0F", "F9C6"}, _
            {"8E8D", "F9C7"}, _
            {"8EDF", "F9C8"}, _
            {"8EF8", "F9C9"}, _
            {"8F09", "F9CA"}, _
            {"8F14", "F9CB"}, _
            {"8F2A", "F9CC"}, _
            {"8F38", "F9CD"}, _
            {"8F49", "F9CE"}, _
            {"8FA8", "F9CF"}, _
            {"9000", "F9D0"}, _
            {"9001", "F9D1"}, _
            {"9006", "F9D2"}, _
            {"901A", "F9D3"}, _
            {"901F", "F9D4"}, _
            {"9023", "F9D5"}, _
            {"9031", "F9D6"}, _
            {"9032", "F9D7"}, _
            {"904A", "F9D8"}, _
            {"904B", "F9D9"}, _
            {"904E", "F9DA"}, _
            {"9053", "F9DB"}, _
            {"9054", "F9DC"}, _
            {"905E", "F9DD"}, _
            {"9060", "F9DE"}, _
            {"906E", "F9DF"}, _
            {"9072", "F9E0"}, _
            {"9078", "F9E1"}, _
            {"907A", "F9E2"}, _
            {"90E8", "F9E3"}, _
            {"90F5", "F9E4"}, _
            {"90FD", "F9E5"}, _
            {"914D", "F9E6"}, _
            {"91CB", "F9E7"}, _
            {"91CD", "F9E8"}, _
            {"91CF", "F9E9"}, _
            {"9304", "F9EA"}, _
            {"932F", "F9EB"}, _
            {"9375", "F9EC"}, _
            {"9396", "F9ED"}, _
            {"9418", "F9EE"}, _
            {"9580", "F9EF"}, _
            {"9583", "F9F0"}, _
            {"9589", "F9F1"}, _
            {"958B", "F9F2"}, _
            {"9593", "F9F3"}, _
            {"9598", "F9F4"}, _
            {"95A5", "F9F5"}, _
            {"95B1", "F9F6"}, _
            {"95DC", "F9F7"}, _
            {"9632", "F9F8"}, _
            {"964D", "F9F9"}, _
            {"9650", "F9FA"}, _
            {"9664", "F9FB"}, _
            {"9694", "F9FC"}, _
            {"969C", "F9FD"}, _
            {"96D9", "F9FE"}, _
            {"96E8", "F9FF"}, _
            {"96F2", "FA00"}, _
            {"96F6", "FA01"}, _
            {"96FB", "FA02"}, _
            {"9700", "FA03"}, _
            {"9707", "FA04"}, _
            {"975C", "FA05"}, _
            {"975E", "FA06"}, _
            {"9762", "FA07"}, _
            {"97F3", "FA08"}, _
            {"97FF", "FA09"}, _
            {"9801", "FA0A"}, _
            {"9805", "FA0B"}, _
            {"9806", "FA0C"}, _
            {"9810", "FA0D"}, _
            {"983B", "FA0E"}, _
            {"985E", "FA0F"}, _
            {"986F", "FA10"}, _
            {"98A8", "FA11"}, _
            {"98DB", "FA12"}, _
            {"99AC", "FA13"}, _
            {"9AD4", "FA14"}, _
            {"9AD8", "FA15"}, _
            {"9B25", "FA16"}, _
            {"9CF4", "FA17"}, _
            {"9EDE", "FA18"}}


    ''' <summary>
    ''' Indexed by device byte: entry n is the text for byte n, and the 16 rows of 16 cover every
    ''' byte from 0 to 255. Empty entries decode to nothing. Some texts, such as "-", "^", "v" and
    ''' "&gt;", appear at more than one index. ChrToStr reads the table by index (byte to text),
    ''' while StrToChr scans it by value (character to index).
    ''' </summary>
    Private ArrRussianTable() As String = { _
        "", "Б", "Г", "Д", "Ё", "Ж", "З", "И", "Й", "Л", "П", "Ф", "Ц", "Ч", "Ш", "Щ", _
        "Ъ", "Ы", "Ь", "Э", "Ю", "Я", "", "", "", "", "", "", "", "", "", "", _
        " ", "!", "", "#", "$", "%", "&", "'", "(", ")", "*", "+", ",", "-", ".", "/", _
        "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ":", ";", "<", "=", ">", "?", _
        "@", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", _
        "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "[", "\", "]", "^", "_", _
        "`", "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", _
        "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z", "°", "", "^", "v", ">", _
        "Ç", "ü", "é", "â", "ä", "à", "-", "ç", "ê", "ë", "è", "ï", "î", "ı", "Ä", "-", _
        "É", "-", "-", "ô", "ö", "ò", "û", "ù", "-", "Ö", "Ü", "-", "-", "-", "Ş", "ş", _
        "á", "í", "ó", "ú", "ñ", "Ñ", "Ğ", "ğ", "ì", "ÿ", "", "-", "-", "-", "-", "-", _
        "-", "-", "-", "-", "-", "-", "-", "-", "", "", "", "", "", "", "", "", _
        "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", _
        "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", _
        "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", _
        "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
#End Region


#Region "String change"
    ''' <summary>
    ''' Decodes a device buffer into a string in two passes. The first pass takes two-byte codes
    ''' whose high byte is F8, F9 or FA and decodes them through CnvrtByteToString. The second pass
    ''' sends each remaining byte through ArrRussianTable. Any exception returns "".
    ''' </summary>
    Public Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Dim LcdStr As String
        Dim i As Integer
        Dim j As Integer
        Dim chinese As Boolean
        Try
            LcdStr = ""
            ' Only even positions are tested, so a two-byte code must start at an even index. If
            ' the last byte is F8–FA at an even index with nothing after it, reading i + 1 throws
            ' and the Catch returns "".
            For i = 0 To ChrBuf.Length - 1 Step 2
                If ((ChrBuf(i) = &HF8) Or _
                   (ChrBuf(i) = &HF9) Or _
                   (ChrBuf(i) = &HFA)) Then

                    ' Example: the bytes &HF8, &H01 give the code "F801", which CnvrtByteToString
                    ' finds under key "4E00", so the character U+4E00 is appended.
                    LcdStr = LcdStr + CnvrtByteToString(ChrBuf(i), ChrBuf(i + 1))
                End If
            Next 'chinese chr sorting

            ' Every position, odd or even, whose byte is not F8, F9 or FA is decoded here. The
            ' table characters are therefore appended after all the characters from the first
            ' pass, not in their original order within the buffer.
            For j = 0 To ChrBuf.Length - 1
                If (Not ((ChrBuf(j) = &HF8) Or _
                        (ChrBuf(j) = &HF9) Or _
                        (ChrBuf(j) = &HFA))) Then
                    ' ArrRussianTable has an entry for every byte value 0–255, so each byte
                    ' matches exactly one n. For example, &H41 appends "A", and a byte whose entry
                    ' is empty appends nothing.
                    For n As Integer = 0 To ArrRussianTable.Length - 1
                        If (ChrBuf(j) = n) Then
                            LcdStr = LcdStr + ArrRussianTable(n)
                        End If
                    Next
                End If
            Next

            ' The result holds the first-pass characters followed by the table characters.
            ChrToStr = LcdStr
        Catch ex As Exception

            ' The flag is set to False just before the test, so the message box is never shown and
            ' a failure only produces "".
            chinese = False
            If (chinese) Then : MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr) : End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encodes a string for the device, choosing one scheme for the whole string from its first
    ''' character. The table scheme gives one byte per character. The pair scheme gives two bytes
    ''' per UTF-16 unit through CnvrtHexStr. ChrToStr reverses both.
    ''' </summary>
    Public Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim ByteStr() As Byte
        Dim BufHex() As Byte
        Dim BufHex1() As Byte
        Dim TempBuf() As Byte
        Dim RusByte As Byte
        Dim ByteStrTemp() As Byte
        Dim i As Integer
        Dim j As Integer
        Dim chinese As Boolean
        Try
            ' Encoding.Unicode gives UTF-16 little-endian bytes, so each character takes two
            ' bytes, low byte first. For an empty string the array is empty, ByteStr(1) below
            ' throws, and the Catch returns an empty array.
            ByteStr = System.Text.Encoding.Unicode.GetBytes(LcdStr)

            ' ByteStr(1) is the high byte of the first character: 0 means U+0000–U+00FF and 4
            ' means U+0400–U+04FF. Only the first character decides the path. On the table path,
            ' later characters the table lacks become 0. On the pair path, characters missing from
            ' both dictionaries become 00 00.
            If ((ByteStr(1) = 0) Or (ByteStr(1) = 4)) Then

                ' One output byte per character, starting at 0, so a character that matches no
                ' entry stays byte 0.
                ByteStrTemp = New Byte(LcdStr.Length - 1) {}
                For i = 0 To LcdStr.Length - 1
                    ' The search starts at index 1, so index 0 is never produced on purpose. It
                    ' does not stop at the first match, so a text found at several indexes takes
                    ' the highest one: "-" becomes &HB7 and ">" becomes &H7F.
                    For j = 1 To ArrRussianTable.Length - 1
                        If (LcdStr(i) = ArrRussianTable(j)) Then
                            RusByte = CByte(j)
                            ByteStrTemp(i) = RusByte
                        End If
                    Next 'russian chr sorting
                Next
                Return ByteStrTemp
            Else
                ' The output has the same length as the UTF-16 bytes, two device bytes per code
                ' unit.
                BufHex = New Byte((ByteStr.Length) - 1) {}
                BufHex1 = New Byte((ByteStr.Length) - 1) {}
                For i = 0 To ByteStr.Length - 1 Step 2
                    ' Swaps each little-endian pair into high-byte-first order, because
                    ' CnvrtHexStr builds its four-digit key from Val1 as the high byte.
                    BufHex(i) = ByteStr(i + 1) : BufHex(i + 1) = ByteStr(i)

                    ' Example: U+4E00 arrives as 00 4E, is swapped to 4E 00, and CnvrtHexStr looks
                    ' up "4E00" to give "F801", so the output bytes are &HF8, &H01.
                    TempBuf = CnvrtHexStr(BufHex(i), BufHex(i + 1))
                    BufHex1(i) = TempBuf(0) : BufHex1(i + 1) = TempBuf(1)
                Next 'chinese chr sorting
                Return BufHex1
            End If
        Catch ex As Exception

            ' The flag is always False, so no message appears.
            chinese = False
            If (chinese) Then : MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr) : End If
            ' A failure returns a zero-filled array with one byte per character. For an empty
            ' string this is an empty array.
            Return New Byte(LcdStr.Length - 1) {}
        End Try
    End Function
#End Region

#Region "String Dictionary Change"
    ''' <summary>
    ''' Turns one device code (Val1 high, Val2 low) back into a single character by finding the
    ''' DictChineseTable key whose value equals the code. Returns "" when the code is not a value in
    ''' that table.
    ''' </summary>
    Public Function CnvrtByteToString(ByVal Val1 As Byte, ByVal Val2 As Byte) As String
        Dim ReturnStr As String
        Dim Buf1 As String
        Dim Buf2 As String
        Dim ChineseStr As String
        Dim HexVal1 As Byte
        Dim HexVal2 As Byte
        Dim BufHex() As Byte
        Dim Val1Str, Val2Str As String

        ReturnStr = "" : Buf1 = "" : Buf2 = "" : ChineseStr = ""
        Val1Str = "" : Val2Str = ""
        HexVal1 = 0 : HexVal2 = 0

        ' Hex drops leading zeros, so values below 16 get a "0" prefix to keep two digits: &H01
        ' becomes "01", and &HF8, &H01 together become "F801".
        If Val1 < 16 Then Val1Str = "0" + Hex(Val1) Else Val1Str = Hex(Val1)
        If Val2 < 16 Then Val2Str = "0" + Hex(Val2) Else Val2Str = Hex(Val2)

        ChineseStr = Val1Str + Val2Str

        ' ContainsValue and the loop below each scan the whole table. Both tables use the value
        ' range F800–FA18, so any code present in DictTradChineseTable is also found here.
        If DictChineseTable.ContainsValue(ChineseStr) Then

            ' Values in the table are unique, so exactly one entry matches and its key replaces
            ' the code.
            For Each keyValue As KeyValuePair(Of String, String) In DictChineseTable

                If keyValue.Value = ChineseStr Then

                    ChineseStr = keyValue.Key
                End If
            Next
            ReDim BufHex(1)
            ' Splits the four-digit key into its high byte (first two digits) and low byte (last
            ' two).
            Buf1 = ChineseStr.Substring(0, 2) : Buf2 = ChineseStr.Substring(2, 2)
            HexVal1 = Convert.ToByte(Buf1, 16)
            HexVal2 = Convert.ToByte(Buf2, 16)
            ' Encoding.Unicode is little-endian, so the low byte goes first: key "4E00" gives
            ' {&H00, &H4E}, which decodes to the single character U+4E00.
            BufHex(1) = HexVal1 : BufHex(0) = HexVal2
            ReturnStr = System.Text.Encoding.Unicode.GetString(BufHex)

        ElseIf DictTradChineseTable.ContainsValue(ChineseStr) Then


        End If

        ' ReturnStr is still "" when the code matched nothing, so that byte pair adds no
        ' character.
        Return ReturnStr
    End Function

    ''' <summary>
    ''' Maps one UTF-16 code unit, given as high byte Val1 and low byte Val2, to its two-byte device
    ''' code, returned high byte first. StrToChr calls it once per code unit on its pair path.
    ''' </summary>
    Public Function CnvrtHexStr(ByVal Val1 As Byte, ByVal Val2 As Byte) As Byte()
        Dim Buf1 As String
        Dim Buf2 As String
        Dim ChineseStr As String
        Dim HexVal1 As Byte
        Dim HexVal2 As Byte
        Dim ReturnBuf(1) As Byte
        Dim Val1Str, Val2Str As String

        Buf1 = "" : Buf2 = "" : ChineseStr = ""
        Val1Str = "" : Val2Str = ""
        HexVal1 = 0 : HexVal2 = 0

        ' Pads each byte to two uppercase hex digits so the key matches the dictionary format, for
        ' example &H4E, &H0A give "4E0A".
        If Val1 < 16 Then Val1Str = "0" + Hex(Val1) Else Val1Str = Hex(Val1)
        If Val2 < 16 Then Val2Str = "0" + Hex(Val2) Else Val2Str = Hex(Val2)

        ChineseStr = Val1Str + Val2Str

        ' DictChineseTable is checked first, so a key present in both tables takes its value:
        ' "4E0A" gives F802 here rather than F803 from DictTradChineseTable.
        If DictChineseTable.ContainsKey(ChineseStr) Then

            ChineseStr = DictChineseTable.Item(ChineseStr)
            Buf1 = ChineseStr.Substring(0, 2) : Buf2 = ChineseStr.Substring(2, 2)
            HexVal1 = Convert.ToByte(Buf1, 16)
            HexVal2 = Convert.ToByte(Buf2, 16)

        ElseIf DictTradChineseTable.ContainsKey(ChineseStr) Then

            ' Reached only for keys missing from DictChineseTable.
            ChineseStr = DictTradChineseTable.Item(ChineseStr)
            Buf1 = ChineseStr.Substring(0, 2) : Buf2 = ChineseStr.Substring(2, 2)
            HexVal1 = Convert.ToByte(Buf1, 16)
            HexVal2 = Convert.ToByte(Buf2, 16)
        End If

        ' When neither table has the key, both bytes keep their initial 0, so an unmapped
        ' character encodes as 00 00.
        ReturnBuf(0) = HexVal1 : ReturnBuf(1) = HexVal2

        Return ReturnBuf
    End Function
#End Region

#Region "StringConverstion for DTKM"
    ''' <summary>
    ''' Decodes the second device layout. When byte 0 is 0 or 4, it rebuilds up to 20 UTF-16
    ''' characters, using each later byte as a low byte and byte 0 as the shared high byte.
    ''' Otherwise each byte becomes one character through Chr.
    ''' </summary>
    Public Function ChrToStrDtkm(ByVal ChrBuf() As Byte) As String

        Dim LcdStr As String
        Dim i As Integer
        Dim TempStr As String
        Dim TempByteBuf() As Byte
        Dim countbyte As Byte
        Dim byti As Byte

        LcdStr = ""
        TempStr = ""
        ' Holds 42 bytes, which is 21 UTF-16 units, so the string returned on the first path
        ' always has 21 characters, including trailing NULs.
        ReDim TempByteBuf(41)
        countbyte = 0

        ' countbyte ends as the highest index whose byte and the byte before it are both nonzero,
        ' or 0 if there is no such pair. For example, {4, &H10, &H11, 0, ...} gives 2. byti is a
        ' Byte, so an empty buffer, or one too long for its last index to fit in a Byte, overflows
        ' here, before the Try, and the exception reaches the caller.
        For byti = 1 To ChrBuf.Length - 1
            If (((ChrBuf(byti) <> 0) And (ChrBuf(byti - 1) <> 0))) Then
                countbyte = byti
            End If
        Next

        Try
            ' Byte 0 is the shared high byte written by StrToChrDtkm: 0 for U+0000–U+00FF text and
            ' 4 for U+0400–U+04FF text.
            If ((ChrBuf(0) = 0) Or (ChrBuf(0) = 4)) Then   '04

                ' byti runs 0, 2, …, 38, so k = byti / 2 runs from 0 to 19. k picks the source
                ' byte k + 1, and byti and byti + 1 are the output slots for character k.
                For byti = 0 To 39 Step 2
                    ' Character k is written only when at least one of source bytes k + 2 and k +
                    ' 3 is nonzero; otherwise its slot stays 0. And does not short-circuit, so
                    ' both bytes are always read. The buffer needs at least 23 bytes, or an index
                    ' error is caught and "" is returned.
                    If Not ((ChrBuf(CByte(byti / 2) + 2) = 0) And (ChrBuf(CByte(byti / 2) + 1 + 2) = 0)) Then

                        ' A space byte (32) keeps high byte 0, so it stays U+0020 even when byte 0
                        ' is 4.
                        If (ChrBuf(CByte(byti / 2) + 1) = 32) Then
                            TempByteBuf(byti + 1) = 0 'chr(0)
                        Else
                            TempByteBuf(byti + 1) = ChrBuf(0)
                        End If
                        ' Low byte first, for little-endian decoding. With byte 0 = 4 and source
                        ' byte &H10, the slot becomes &H10, &H04, which is U+0410.
                        TempByteBuf(byti) = ChrBuf(CByte(byti / 2) + 1)
                    End If
                Next 'chinese character
                ' Clears the high byte at slot countbyte: with countbyte 2 this zeros
                ' TempByteBuf(5). If countbyte is above 20, the index passes 41, the write throws,
                ' and the Catch returns "".
                TempByteBuf(countbyte * 2 + 1) = 0  'to add one zero after x character

                ' Decodes all 42 bytes as they are, so untouched slots appear as NUL characters in
                ' the result.
                TempStr = System.Text.Encoding.Unicode.GetString(TempByteBuf)
                Return TempStr
            Else

                ' Every byte, including zeros, becomes one character. VB Chr maps 128–255 through
                ' the current ANSI code page, so those bytes may decode differently on different
                ' systems.
                For i = 0 To ChrBuf.Length - 1
                    LcdStr = LcdStr + Chr(ChrBuf(i))
                Next 'english character
                Return LcdStr
            End If
        Catch ex As Exception
            ' The condition is the constant False, so failures return "" silently.
            If (False) Then : MsgBox("ChrToStrDtkm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr) : End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encodes a string into the layout that ChrToStrDtkm reads: byte 0 is a high-byte flag (0 or
    ''' 4), followed by the low byte of each character in order. ChrToStrDtkm expects at least 23
    ''' bytes, so a short result must be padded before it can be decoded.
    ''' </summary>
    Public Function StrToChrDtkm(ByVal LcdStr As String) As Byte()

        Dim i As Integer
        Dim TempByteCmd() As Byte
        Dim TempByteStr() As Byte

        Try
            ''for chinese character with english or only english character 

            If (LcdStr <> "") Then
                ' Stores the character count in MBVariable.UserFuncStrLength. This happens only
                ' for non-empty input.
                MBVariable.UserFuncStrLength = LcdStr.Length
                ' One byte per character plus a leading flag byte, so "AB" gives a three-byte
                ' array.
                TempByteCmd = New Byte(LcdStr.Length) {}
                TempByteStr = New Byte(LcdStr.Length - 1) {}
                ' GetBytes returns a new UTF-16 little-endian array, two bytes per character,
                ' which replaces the allocation on the line above.
                TempByteStr = System.Text.Encoding.Unicode.GetBytes(LcdStr)
                For i = 0 To TempByteStr.Length - 1 Step 2
                    ' Only the low byte of each character is kept, at position character index +
                    ' 1. Any high byte other than 0 or 4 is lost.
                    TempByteCmd(CInt(i / 2) + 1) = TempByteStr(i)   'for size 1015 onwards

                    ' The flag is rewritten on every character, so the last character alone
                    ' decides byte 0. For example, U+0410 U+0411 gives {4, &H10, &H11}.
                    If (TempByteStr(i + 1) = 4) Then
                        TempByteCmd(0) = 4
                    Else
                        TempByteCmd(0) = 0
                    End If
                Next
                Return TempByteCmd
            Else
                ' An empty string gives an empty array, because New Byte(-1) {} has no elements.
                Return New Byte(LcdStr.Length - 1) {}
            End If

        Catch ex As Exception
            If (False) Then : MsgBox("StrToChrDtkm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr) : End If
            ' A failure returns a zero-filled array with one byte per character, without the extra
            ' flag byte of the normal result.
            Return New Byte(LcdStr.Length - 1) {}
        End Try
    End Function
#End Region


End Class
End Namespace
