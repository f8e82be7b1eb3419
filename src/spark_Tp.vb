''' <summary>
''' Holds one transponder row, keyed by tp_key. It has a sat_key field with the same name and type
''' as the key in spark_Sat.
''' </summary>
Public Class spark_Tp
    Public Property tp_key() As Integer = 0

    Public Property sat_key() As Integer = 0
    Public Property transport_stream_id() As Integer = 0
    Public Property original_network_id() As Integer = 0
    Public Property frequency() As Integer = 0
    Public Property symbol_rate() As Integer = 0
    ''' <summary>
    ''' Stored as strings, unlike the byte fields in NeutrinoHD_Services, so copying values between
    ''' the two classes needs a conversion.
    ''' </summary>
    Public Property fec() As String = ""
    Public Property modulation_mode() As String = ""
    Public Property polarization() As String = ""
    Public Property band() As String = ""
    Public Property channel_no() As Integer = 0

End Class
