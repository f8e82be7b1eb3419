''' <summary>
''' One row of the statistics grid: a satellite and its channel counts, named as the grid's
''' column AspectNames.
''' </summary>
Public Class Statistiche
    Property NomeSatellite As String = String.Empty
    Property tot_canaleTV As Integer
    Property tot_canaleTVcod As Integer
    Property tot_canaleTVhd As Integer
    Property tot_canaleTV4k As Integer
    Property tot_canaleRADIO As Integer
    Property tot_canaleRADIOcod As Integer
    Property tot_canale As Integer
End Class
