''' <summary>
''' Holds one web TV entry: title, URL, a byte urlkey and a description.
''' </summary>
Public Class NeutrinoHD_webtv

    Public Property title() As String = String.Empty

    Public Property urlkey() As Byte = 0

    Public Property url() As String = String.Empty

    Public Property description() As String = String.Empty
End Class
