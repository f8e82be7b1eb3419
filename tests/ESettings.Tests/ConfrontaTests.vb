Imports System.IO

''' <summary>
''' Strumenti > Confronta with a folder: the sample loaded, then compared with a copy where a
''' channel is renamed, one is gone and one is new; rows are checked by kind from the context menu
''' and the checked ones applied to the lists.
''' </summary>
<Collection("Programma")>
Public Class ConfrontaTests

    <Fact>
    Public Sub ComparesWithAFolderAndAppliesTheCheckedRows()
        Dim f = AvviaConCampione()
        ' The folder to compare with: ZDF HD renamed, Rai 2 gone, Phoenix HD new on ZDF's transponder.
        Dim altra = Path.Combine(StandIns.DataDir, "..", "confronta-e2")
        If Directory.Exists(altra) Then Directory.Delete(altra, True)
        StandIns.CopyTree(CartellaE2(), altra)
        Dim lamedb = Path.Combine(altra, "lamedb")
        File.WriteAllText(lamedb, File.ReadAllText(lamedb).
            Replace("ZDF HD" & vbLf, "ZDF HD neu" & vbLf).
            Replace("0d4a:00820000:1388:013e:1:0" & vbLf & "Rai 2" & vbLf & "p:Rai,c:000201,c:010281,c:030201" & vbLf, "").
            Replace("end" & vbLf & "services" & vbLf, "end" & vbLf & "services" & vbLf & "2b70:00c00000:0441:0001:25:0" & vbLf & "Phoenix HD" & vbLf & "p:ARD,c:0013f6" & vbLf))
        Dim righe As New List(Of String)
        Using d As New Dialogs
            d.Messages(False)
            ScegliCartella(d, altra)
            d.Answer(Of frmConfrontaFile)(
                Sub(c) c.BeginInvoke(
                    Sub()
                        c.btDaFile.PerformClick()
                        righe.AddRange(From r In c.olvListaServizi.Objects.Cast(Of Object) Select CStr(r.Azione & " " & r.nomeCanale))
                        Application.RaiseIdle(EventArgs.Empty)
                        c.cmsSelezionaServiziNonPresenti.PerformClick()
                        c.cmsSelezionaServiziPresentiNellaListaBaseVariati.PerformClick()
                        c.cmsSelezionaServiziPresentiSoloNellaListaBase.PerformClick()
                        c.cmsDeselezionaServiziPresentiSoloNellaListaBase.PerformClick()
                        Clic(c.btApplica)
                    End Sub))
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_Confronta)
            ' Changed, deleted and added: 1, 0, 1.
            Assert.Equal({Replace(Replace(Replace(Replace(msg050, "{", vbLf), "XXX", "1"), "YYY", "0"), "ZZZ", "1")}, d.Texts)
        End Using
        Assert.Equal({"ADD Phoenix HD", "MOD ZDF HD neu", "DEL Rai 2"}, righe)
        Dim canali = tb_ListaCanaliGenerali.Select(Function(c) c.NomeCanale).ToList
        Assert.Equal({"Rai 1", "Rai 2", "Rai Radio 1", "Rai 4 HD", "Das Erste HD", "ZDF HD neu", "Phoenix HD"}, canali)
        Dim phoenix = tb_ListaCanaliGenerali.Last
        Assert.Equal("19.2E Astra 1KR/1L/1M/1N", phoenix.NomeSatellite)
        Assert.Equal(tb_ListaCanaliGenerali.Take(6).Max(Function(c) c.id) + 1, phoenix.id)
        Assert.Equal(7, f.OlvListaCanali.Items.Count)
    End Sub

    ''' <summary>The same with nothing loaded yet: every row is added, ids start at 1.</summary>
    <Fact>
    Public Sub ComparesWithAFolderWhenNothingIsLoaded()
        Dim f = Programma.Principale
        PulisciTabelleServizio()
        Using d As New Dialogs
            d.Messages(False)
            ScegliCartella(d, CartellaE2())
            ' Closed with Chiudi if Apply left it open (an error there is lost in BeginInvoke).
            d.Answer(Of frmConfrontaFile)(
                Sub(c) c.BeginInvoke(
                    Sub()
                        Try
                            c.btDaFile.PerformClick()
                            Application.RaiseIdle(EventArgs.Empty)
                            c.cmsSelezionaServiziNonPresenti.PerformClick()
                            Clic(c.btApplica)
                        Finally
                            If Not c.IsDisposed Then c.btChiudi.PerformClick()
                        End Try
                    End Sub))
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_Confronta)
            Assert.Equal({Replace(Replace(Replace(Replace(msg050, "{", vbLf), "XXX", "0"), "YYY", "0"), "ZZZ", "6")}, d.Texts)
        End Using
        Assert.Equal({1, 2, 3, 4, 5, 6}, tb_ListaCanaliGenerali.Select(Function(c) c.id).OrderBy(Function(i) i))
        Assert.Equal(6, f.OlvListaCanali.Items.Count)
    End Sub

End Class
