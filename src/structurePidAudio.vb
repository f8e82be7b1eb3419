''' <summary>
''' Holds three string values for one audio entry, with PidAudio starting as "0".
''' </summary>
Public Class structurePidAudio
    Public Property PidAudio As String = "0"
    Public Property TypeAudio As String = ""
    Public Property LangAudio As String = ""
End Class
