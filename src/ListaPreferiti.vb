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
End Class
