''' <summary>
''' Links a channel to a bouquet. Integer fields start at -1 to mark them unset, and text starts at
''' String.Empty.
''' </summary>
Public Class ListaPreferiti
    Public Property IDBouquet As Integer = -1
    Public Property IDPreferiti As Integer = -1
    Public Property idChannel As Integer = -1
    Public Property satPos As Integer = -1
    Public Property NomeSatellite As String = String.Empty
    Public Property BouquetName As String = String.Empty
    Public Property CanaleName As String = String.Empty
    Public Property TypeBouquet As Integer = -1
    Public Property SID As Integer = -1
    Public Property FavoriteType As Integer = -1

    ''' <summary>
    ''' TID, NID and namespace of the favourite are those of its channel (idChannel); a marker or a
    ''' favourite without a channel gives -1 and an empty namespace.
    ''' </summary>
    Public ReadOnly Property TID As Integer
        Get
            Return If(Canale()?.TID, -1)
        End Get
    End Property
    Public ReadOnly Property NID As Integer
        Get
            Return If(Canale()?.NID, -1)
        End Get
    End Property
    Public ReadOnly Property namespaces As String
        Get
            Return If(Canale()?.NameSpaces, String.Empty)
        End Get
    End Property
    Private Function Canale() As ListaCanali
        Return tb_ListaCanaliGenerali.Find(Function(c) c.id = idChannel)
    End Function
End Class
