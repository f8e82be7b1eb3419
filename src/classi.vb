''' <summary>
''' Plain data holders for the program: a code/text pair with alias names, a described setting row,
''' and the global settings with proxy and editor options. The others are a receiver connection
''' profile and a row of an import list with per-type totals. They carry no logic beyond defaults
''' and constructors, and only the first is marked serializable.
''' </summary>
<Serializable()>
Public Class tabellaDati
    Public Property key As String = ""
    Public Property Descrizione As String = ""

    ''' <summary>
    ''' Id and Cod are the code (key), value and ValueStr the text (Descrizione): the names the
    ''' format modules compare with.
    ''' </summary>
    Public Property Id As String
        Get
            Return key
        End Get
        Set(wkey As String)
            ' All four aliases read and write the same two fields, so setting Cod after Id
            ' overwrites it and a pair holds one code and one text.
            key = wkey
        End Set
    End Property
    Public Property Cod As String
        Get
            Return key
        End Get
        Set(wkey As String)
            key = wkey
        End Set
    End Property
    Public Property value As String
        Get
            Return Descrizione
        End Get
        Set(wvalue As String)
            Descrizione = wvalue
        End Set
    End Property
    Public Property ValueStr As String
        Get
            Return Descrizione
        End Get
        Set(wvalue As String)
            Descrizione = wvalue
        End Set
    End Property

    ''' <summary>
    ''' This is the only constructor and it needs both values, so New tabellaDati() without
    ''' arguments does not compile.
    ''' </summary>
    Public Sub New(ByVal wkey As String, ByVal wdescrizione As String)
        Me.key = wkey
        Me.Descrizione = wdescrizione
    End Sub
End Class

Public Class Buff
    ''' <summary>
    ''' Gruppo has no initializer, so it is Nothing unless the constructor sets it, and the only
    ''' constructor always does.
    ''' </summary>
    Public Property Gruppo As String
    Public Property Descrizione As String = ""
    Public Property Valore As Object = Nothing
    Public Property tipo As Int32 = 0
    Public Property valoriRif As Object = Nothing
    Public Property Nota As String = ""
    Public Property Abiltato As Boolean = True
    Public Property ordGroup As Int32 = 0

    ''' <summary>
    ''' Each argument fills the property at the same position, and wlistavalori goes into valoriRif.
    ''' Valore and valoriRif are Object, so callers must cast them back to their real types.
    ''' </summary>
    Public Sub New(ByVal wGruppo As String, ByVal wDescrizione As String, ByVal wvalore As Object, ByVal wtipo As Int32,
                   ByVal wlistavalori As Object, ByVal wnota As String, ByVal wabilitato As Boolean, ByVal wordGroup As Int32)
        Me.Gruppo = wGruppo
        Me.Descrizione = wDescrizione
        Me.Valore = wvalore
        Me.tipo = wtipo
        Me.valoriRif = wlistavalori
        Me.Nota = wnota
        Me.Abiltato = wabilitato
        Me.ordGroup = wordGroup
    End Sub
End Class

Public Class chiaveProfili
    Public Property Lingua As String = "Italiano"
    Public Property filepath As String = ""
    Public Property profDefault As String = ""
    Public Property Info As String = ""
    Public Property numerapreferiti As Boolean = False
    'proxy ES
    Public Property Proxy As Boolean = False
    Public Property urlProxy As String = ""
    ''' <summary>
    ''' The integer default converts to the string "0", whereas FTP_portProxy starts empty.
    ''' </summary>
    Public Property portProxy As String = 0
    Public Property userProxy As String = ""
    Public Property passwordProxy As String = ""
    Public Property disponibile As String = ""
    'proxy ES2
    Public Property FTP_Proxy As Boolean = False
    Public Property FTP_urlProxy As String = ""
    Public Property FTP_portProxy As String = ""
    Public Property FTP_userProxy As String = ""
    Public Property FTP_passwordProxy As String = ""
    'ftp editor esterni
    Public Property FTP_pathEditor As String = ""

End Class

Public Class SottochiaveProfili
    Public Property idProfilo As Integer = 0
    Public Property Profilo As String = "Default"
    Public Property user As String = "root"
    Public Property password As String = "root"
    Public Property indirizzo As String = "0.0.0.0"
    ''' <summary>
    ''' UInt16 keeps each port within 0 to 65535, and the defaults are the usual Telnet 23, FTP 21
    ''' and HTTP 80.
    ''' </summary>
    Public Property portaTelnet As UInt16 = 23
    Public Property portaFTP As UInt16 = 21
    Public Property ftpPassivo As Boolean = True
    Public Property dir1 As String = "/etc/tuxbox/"
    Public Property dir2 As String = "/etc/enigma2/"
    Public Property settings As Byte = 0
    Public Property codSetting As Byte = 0
    Public Property impostDecoder As String = ""
    Public Property portaStreaming As UInt16 = 8001
    Public Property portaHTTP As UInt16 = 80

End Class

''' <summary>
''' Selezionato starts False and the counts start at 0, so a new row is unselected and has no
''' totals.
''' </summary>
Public Class FileImport
    Public Property Selezionato As Boolean
    Public Property NomeSat As String = ""
    Public Property id As String = ""
    Public Property PO As String = ""
    Public Property position As String = ""
    Public Property url As String = ""
    Public Property url2 As String = ""
    Public Property url3 As String = ""
    Public Property url4 As String = ""
    Public Property totTV As Int32 = 0
    Public Property totRADIO As Int32 = 0
    Public Property totDATI As Int32 = 0
End Class
