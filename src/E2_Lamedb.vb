''' <summary>
''' One transponder of satellites.xml. Codes are kept as the numbers of the file; the optional
''' DVB-S2 fields start at -1, the value the writer treats as absent.
''' </summary>
Public Class E2_Satelliti
    Property id As UInteger = 0
    Property SatName As String = String.Empty
    Property flags As Integer = 0
    Property position As Integer = 0
    Property frequency As Integer = 0
    Property symbol_rate As Long = 0
    Property polarization As Integer = 0
    Property fec_inner As Integer = 0
    Property inversion As Integer = 0
    Property modulation As Integer = 0
    Property system As Integer = 0
    Property pilot As Integer = -1
    Property rolloff As Integer = -1
    Property tsid As Integer = 0
    Property onid As Integer = 0
    Property input_stream_id As Integer = -1
    Property pls_code As Long = -1
    Property pls_mode As Integer = -1
End Class

''' <summary>
''' One transponder of lamedb or lamedb5. StandardDVB is the record letter ("s", "t", "c" or
''' "d"); satPos 8888 is DVB-T, 7777 DVB-C and 6666 "d". Fields a record may lack start at -1.
''' The delivery system field (0 DVB-S, 1 DVB-S2) is one value under two names: the lamedb code
''' calls it StandardTrasm, the lamedb5 code and E2_to_Generic's channels call it system.
''' </summary>
Public Class E2_Trasponder
    Property id As Integer = 0
    Property NameSpaces As String = String.Empty
    Property TID As Integer = 0
    Property NID As Integer = 0
    Property StandardDVB As String = String.Empty
    Property frequency As Integer = 0
    Property SymRate As Integer = 0
    Property Polarization As Integer = 0
    Property FEC As Integer = 0
    Property satPos As Integer = 0
    Property Inversion As Integer = 0
    Property flags As Integer = 0
    Property TrasponderFlag As Integer = -1
    Property StandardTrasm As Integer = -1
    Property system As Integer
        Get
            Return StandardTrasm
        End Get
        Set(value As Integer)
            StandardTrasm = value
        End Set
    End Property
    Property Modulation As Integer = -1
    Property RollOff As Integer = -1
    Property pilot As Integer = -1
    Property input_stream_id As Integer = -1
    Property pls_code As Long = -1
    Property pls_mode As Integer = -1
    Property bandwidth As Integer = 0
    Property code_rate_HP As Integer = 0
    Property code_rate_LP As Integer = 0
    Property transmission_mode As Integer = 0
    Property guard_interval As Integer = 0
    Property hierarchy As Integer = 0
    Property plpid As Integer = 0
End Class

''' <summary>
''' One service of lamedb or lamedb5. The cached PIDs (c:00 to c:09) start at -1, meaning not
''' cached; the flag bits of f: are split into the Boolean fields.
''' </summary>
Public Class E2_Service
    Property id As Integer = 0
    Property NameSpaces As String = String.Empty
    Property SID As Integer = 0
    Property TID As Integer = 0
    Property NID As Integer = 0
    Property Servicetype As Integer = 0
    Property ServiceNumber As Integer = 0
    Property NomeCanale As String = String.Empty
    Property Provider As String = String.Empty
    Property VideoPID As Integer = -1
    Property AudioPID As Integer = -1
    Property TeletextPID As Integer = -1
    Property PCRPID As Integer = -1
    Property AC3PID As Integer = -1
    Property VideoType As Integer = -1
    Property AudioChannel As Integer = -1
    Property AC3Delay As Integer = -1
    Property PCMDelay As Integer = -1
    Property SubtitlePID As Integer = -1
    Property Flags As Integer = 0
    Property bNoSDT As Boolean = False
    Property bskip As Boolean = False
    Property bNoPMT As Boolean = False
    Property blocked As Boolean = False
    Property bNew As Boolean = False
    Property lock As Boolean = False
End Class

''' <summary>
''' One line of a userbouquet file. FavoriteType stays -1 for the #NAME row and for markers
''' (#DESCRIPTION after a 1:64 line), the value WriteBouquets writes as a marker.
''' </summary>
Public Class E2_Preferiti
    Property IDBouquet As Integer = 0
    Property IDPreferiti As Integer = 0
    Property BouquetName As String = String.Empty
    Property TypeBouquet As Integer = 0
    Property FavoriteType As Integer = -1
    Property IdentService As Integer = 0
    Property ServiceType As Integer = 0
    Property SID As Integer = 0
    Property TID As Integer = 0
    Property NID As Integer = 0
    Property NameSpaces As String = String.Empty
    Property url As String = String.Empty
    Property Description As String = String.Empty
End Class
