''' <summary>
''' Holds six settable values for one listed file, with size, date and permissions kept as strings
''' and TipoFile as an Integer.
''' </summary>
Public Class directoryWIN_FTP
    Property NomeFile As String
    Property PathFile As String
    Property TipoFile As Integer
    Property SizeFile As String
    Property DataFile As String
    Property PermFile As String
End Class
