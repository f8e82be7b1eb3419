''' <summary>
''' Mutable progress record: the string properties have no initializer and start as Nothing, while
''' every Long and Int32 counter starts at zero.
''' </summary>
Public Class trasf_Ftp_progress
    Property tipo As Byte
    Property infoEstrazione As String
    Property infoFileDestinazione As String
    Property infoFileOrigine As String
    Property infoTempoRimanente As String
    Property infoTempoTrascorso As String
    Property infoByteTrasferiti As Long = 0
    Property infoByteTrasferitiPrec As Long = 0
    Property infoTotFile As Int32 = 0
    Property infoProgFile As Int32 = 0
    Property infoTotByte As Long = 0
    Property infoProgByte As Long = 0
    Property infoProgByteSecondo As Long = 0
    Property infoGlobalbyte As Long = 0
End Class
