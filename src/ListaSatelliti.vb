''' <summary>
''' Holds the tuning parameters of one transponder as a flat record. It covers satellite fields,
''' terrestrial ones such as guard interval and hierarchy, and multistream ones such as input stream
''' id and PLS code. DESCRIPTION is the only derived value and comes from position.
''' </summary>
Public Class ListaSatelliti
    Public Property id As UInt32 = 0
    Public Property SatName As String = String.Empty
    ''' <summary>
    ''' Numeric fields start at -1 rather than 0, and text fields start empty, until a loader
    ''' assigns them.
    ''' </summary>
    Public Property flags As Int32 = -1
    Public Property position As Int32 = -1
    Public Property frequency As Int32 = -1
    Public Property symbol_rate As Int64 = -1
    Public Property polarization As String = String.Empty
    Public Property fec_inner As String = String.Empty
    Public Property inversion As String = String.Empty
    Public Property modulation As String = String.Empty
    Public Property system As String = String.Empty
    Public Property pilot As String = String.Empty
    Public Property rolloff As String = String.Empty
    Public Property lnb_power As Byte = 0
    Public Property lnb_type As String = "Universal"
    Public Property toneburst As Boolean = False
    Public Property k22 As Boolean = False
    Public Property v12 As Boolean = True
    ''' <summary>
    ''' The defaults 9750 and 10600 are the low and high local oscillator frequencies of a universal
    ''' LNB, in MHz, which matches the lnb_type default.
    ''' </summary>
    Public Property lnb_low As UInt16 = 9750
    Public Property lnb_high As UInt16 = 10600

    Public Property TID As Int32 = -1
    Public Property NID As Int32 = -1
    Public Property BandWidth As String = String.Empty
    Public Property CodeRateHP As String = String.Empty
    Public Property CodeRateLP As String = String.Empty
    Public Property TrasmissionMode As String = String.Empty
    Public Property GuardInterval As String = String.Empty
    Public Property HierarchyInformation As String = String.Empty

    Public Property MODD As Int32 = -1
    Public Property TpFTAflag As String = String.Empty

    Public Property input_stream_id As Int32 = -1
    Public Property pls_code As Int64 = -1
    Public Property pls_mode As Int32 = -1
    ''' <summary>
    ''' The position followed by a degree sign, e.g. "130°"; a bouquet import matches satellites by it.
    ''' </summary>
    Public ReadOnly Property DESCRIPTION As String
        Get
            ' The Int32 is converted implicitly, so a position left at its default gives "-1°".
            Return position & "°"
        End Get
    End Property
End Class
