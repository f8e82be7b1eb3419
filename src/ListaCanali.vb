''' <summary>
''' Holds one channel record as plain auto-properties with no logic of its own. Favourites read TID,
''' NID and NameSpaces from it by finding the entry in tb_ListaCanaliGenerali whose id equals their
''' idChannel. Until assigned, integer fields hold -1, strings are empty and flags are False.
''' </summary>
Public Class ListaCanali
    ''' <summary>
    ''' id is the key that favourites match on. Find returns the first channel with an equal id, so
    ''' ids in the list should be distinct. Unlike the other integer fields, id defaults to 0 rather
    ''' than -1, so a favourite left at its default idChannel of -1 never matches a newly created
    ''' channel.
    ''' </summary>
    Public Property id As Integer = 0
    Property typeCanale As Integer = -1
    Property NameSpaces As String = String.Empty
    Property NomeCanale As String = String.Empty
    Property Provider As String = String.Empty
    Property NomeSatellite As String = String.Empty
    Property TID As Integer = -1
    Property NID As Integer = -1
    Property SID As Integer = -1
    Property frequency As Integer = -1
    Property SymRate As Integer = -1
    Property Polarization As String = String.Empty
    Property FEC As String = String.Empty
    Property satPos As Integer = -1
    Property Inversion As String = String.Empty
    Property StandardTrasm As String = String.Empty
    Property TrasponderFlag As Integer = -1
    Property Modulation As String = String.Empty
    Property RollOff As String = String.Empty
    Property pilot As String = String.Empty
    Property BandWidth As String = String.Empty
    Property CodeRateHP As String = String.Empty
    Property CodeRateLP As String = String.Empty
    Property TrasmissionMode As String = String.Empty
    Property GuardInterval As String = String.Empty
    Property HierarchyInformation As String = String.Empty
    Property MODD As Integer = -1
    Property TpFTAflag As String = String.Empty
    Property VPID As Integer = -1
    Property PCRPID As Integer = -1
    Property AC3PID As Integer = -1
    Property PMTPID As Integer = -1
    Property VType As String = String.Empty
    Property AudioChannel As Integer = -1
    Property AC3Delay As Integer = -1
    Property PCMDelay As Integer = -1
    Property SubtitlePD As Integer = -1
    Property TeletextPID As Integer = -1
    Property SFlags As Integer = -1
    Property ServiceNumber As Integer = -1
    Property Servicetype As Integer = -1
    Property Genere As String = String.Empty
    Property Audio_num As Integer = -1
    Property Audio_pid As String = String.Empty
    Property Audio_type As String = String.Empty
    Property Audio_Lang As String = String.Empty
    Property decodifica As String = String.Empty
    Property HD As Boolean = False
    Property criptato As Boolean = False
    ''' <summary>
    ''' Neither blocked nor IPTV has an initializer, but a Boolean auto-property still starts as
    ''' False, the same as the other flags.
    ''' </summary>
    Property blocked As Boolean
    Property lock As Boolean = False
    Property newServ As Boolean = False
    Property radio As Boolean = False
    Property IPTV As Boolean
    Property skip As Boolean = False
    Property tunerA As Boolean = False
    Property tunerB As Boolean = False
    Property TV As Boolean = False
    Property bNoSDT As Boolean = False
    Property bNoPMT As Boolean = False
    Property url As String = String.Empty
    Property u4K As Boolean = False
    Property input_stream_id As Integer = -1
    ''' <summary>
    ''' pls_code is a Long while pls_mode is an Integer; both start at -1.
    ''' </summary>
    Property pls_code As Long = -1
    Property pls_mode As Integer = -1
End Class
