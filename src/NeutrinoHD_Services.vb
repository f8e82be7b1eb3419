''' <summary>
''' Holds one service record as auto-implemented properties with default values: satellite settings,
''' tuning values, identifiers, stream PIDs and flags. There are no methods, so callers set and read
''' each field directly, and nothing checks that related fields agree.
''' </summary>
Public Class NeutrinoHD_Services
    Public Property nomeSatellite() As String = String.Empty
    Public Property position() As Integer = 0
    Public Property diseqc() As Integer = 0

    ''' <summary>
    ''' Defaults to -1, unlike the neighbouring integer settings, which default to 0, so a new
    ''' record holds a value that is not zero here.
    ''' </summary>
    Public Property uncommited() As Integer = -1

    Public Property TID() As UInt16 = 0

    Public Property NID() As UInt16 = 0


    ''' <summary>
    ''' Unsigned, so assigning a negative number raises an OverflowException under VB's default
    ''' checked conversions.
    ''' </summary>
    Public Property frequency() As UInteger = 0UI

    ''' <summary>
    ''' Defaults to 2 rather than 0.
    ''' </summary>
    Public Property inv() As Byte = 2


    Public Property symbol_rate() As UInteger = 0UI

    Public Property fec_inner() As Byte = 0

    Public Property polarization() As Byte = 0


    ''' <summary>
    ''' Defaults to 6, not 0.
    ''' </summary>
    Public Property modTrasm() As Integer = 6


    Public Property system() As Byte = 0


    Public Property band() As Byte = 0


    Public Property HP() As Byte = 0


    Public Property LP() As Byte = 0


    Public Property constellation() As Byte = 0


    Public Property transMode() As Byte = 0


    Public Property guard() As Byte = 0


    Public Property hierarchy() As Byte = 0

    Public Property SID() As UInt16 = 0


    Public Property NomeCanale() As String = String.Empty

    Public Property ch_key() As Integer = 0

    Public Property VideoPid() As UInt16 = 0

    Public Property AudioPid() As UInt16 = 0

    Public Property PCRPid() As UInt16 = 0

    Public Property PMTPid() As UInt16 = 0

    Public Property TXTPid() As UInt16 = 0


    Public Property serv_HD() As UInt16 = 0

    Public Property TipoServ() As Byte = 0


    Public Property serv_free() As Byte = 0


    Public Property f() As Byte = 4

End Class
