''' <summary>
''' Plain record with no initializers: strings start Nothing, numbers zero.
''' </summary>
Public Class file_trasf_Ftp
    Property tipo As Byte
    Property nomefile As String
    Property size As Long
    Property pathLocal As String
    Property pathremote As String
End Class
