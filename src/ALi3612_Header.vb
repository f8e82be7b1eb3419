''' <summary>
''' Holds plain settable values: ID and LENGTH are Long, OFFSET is Integer, and the rest are
''' strings.
''' </summary>
Public Class ALi3612_Header
    Property ID As Long
    Property LENGTH As Long
    Property OFFSET As Integer
    Property CRC As String
    Property Nome As String
    Property versione As String
End Class
