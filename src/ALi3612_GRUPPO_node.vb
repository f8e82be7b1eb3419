''' <summary>
''' Pairs a Byte gruppo_id with a description string, so ids range from 0 to 255.
''' </summary>
Public Class ALi3612_GRUPPO_node
    Property gruppo_id As Byte
    Property Descr_gruppo As String
End Class
