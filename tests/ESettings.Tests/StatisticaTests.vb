''' <summary>Strumenti > Statistica on the sample: one row per satellite with its counts.</summary>
<Collection("Programma")>
Public Class StatisticaTests

    <Fact>
    Public Sub CountsTheChannelsOfEachSatellite()
        ' AvviaConCampione gives the main form with the sample loaded; only the two channels
        ' flagged next are encrypted, so each encrypted column below expects exactly 1.
        Dim f = AvviaConCampione()
        ' Rai 2 and Rai Radio 1 encrypted: each counts once, as encrypted TV or as encrypted radio.
        For Each c In tb_ListaCanaliGenerali.Where(Function(x) x.NomeCanale = "Rai 2" OrElse x.NomeCanale = "Rai Radio 1")
            c.criptato = True
        Next
        ' The rows are copied while frmStatistiche is still open, inside the Answer callback, and
        ' checked only after the menu click returns.
        Dim righe As New List(Of Object)
        Using d As New Dialogs
            d.Answer(Of frmStatistiche)(Sub(s)
                                            righe.AddRange(s.ObjectListView1.Objects.Cast(Of Object))
                                            s.btChiudi.PerformClick()
                                        End Sub)
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_Statistica)
        End Using
        ' Hot Bird's 4 channels split into 3 TV and 1 radio, and 1 of the TV ones is HD.
        Assert.Equal(2, righe.Count)
        Dim hotbird = righe.Single(Function(r) r.NomeSatellite = "13.0E Hot Bird 13B/13C/13E")
        Assert.Equal({4, 3, 1, 1}, {hotbird.tot_canale, hotbird.tot_canaleTV, hotbird.tot_canaleRADIO, hotbird.tot_canaleTVhd})
        Assert.Equal({1, 1}, {hotbird.tot_canaleTVcod, hotbird.tot_canaleRADIOcod})
        Dim astra = righe.Single(Function(r) r.NomeSatellite = "19.2E Astra 1KR/1L/1M/1N")
        Assert.Equal({2, 2, 0, 2}, {astra.tot_canale, astra.tot_canaleTV, astra.tot_canaleRADIO, astra.tot_canaleTVhd})
    End Sub

End Class
