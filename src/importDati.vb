''' <summary>
''' Serializable record for one channel entry; every property has an initializer, so a fresh
''' instance holds zeros and empty strings rather than Nothing.
''' </summary>
<Serializable()> Public Class importDati
    Property possat As Integer = 0
    Property freq As Long = 0
    Property pol As String = ""
    Property sr As Long = 0
    Property fec As String = ""
    Property modulation As String = ""
    Property formato As String = ""
    Property NID As Integer = 0
    Property TID As Integer = 0
    Property SID As Integer = 0
    Property PCR As Integer = 0
    Property PMT As Integer = 0
    Property Codifica As String = ""
    Property channel As String = ""
    Property compress As String = ""
    Property V_PID As Integer = 0
    ''' <summary>
    ''' The three audio fields hold semicolon-separated values, with two slots by default: "0;0" and
    ''' ";".
    ''' </summary>
    Property A_PID As String = "0;0"
    Property A_type As String = "0;0"
    Property A_Lang As String = ";"
End Class
