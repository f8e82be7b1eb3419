Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' File > Leggi da file and File > Scrivi su file for Enigma2 V4 and V5 and Neutrino API4: the
''' sample folder loads into the main window, is saved to another folder, and that folder loads
''' again with the same channels and bouquets. Each dialog opens on the folder kept in the
''' registry (Filepath), walking its tree down from the root "/".
''' </summary>
<Collection("Programma")>
Public Class SettingsFileTests
    Implements IDisposable

    Private ReadOnly main As eSettings = Programma.Principale
    Private ReadOnly lavoro As String = Path.Combine(Path.GetTempPath(), "esettings-file-" & Guid.NewGuid.ToString("N"))

    ''' <summary>File, in the started program.</summary>
    Private Sub Avvia()
        Application.RaiseIdle(EventArgs.Empty)
        main.MenuStrip1_File.PerformClick()
    End Sub

    Private Sub Leggi(dir As String, formato As Integer)
        Cartella(dir)
        Using d As New Dialogs
            d.Answer(Of frmCaricaFile)(Sub(f)
                                           f.cbSettings.SelectedIndex = formato
                                           f.btSalva.PerformClick()
                                       End Sub)
            main.MenuStrip1_File_LeggiDaFile.PerformClick()
        End Using
        ' The dialog ends itself with Dispose: the main window is enabled again once idle.
        Application.RaiseIdle(EventArgs.Empty)
        Assert.True(main.Enabled)
    End Sub

    ''' <summary>Saves to dir; the PID update from the internet is answered No.</summary>
    Private Sub Scrivi(dir As String, formato As Integer)
        Directory.CreateDirectory(dir)
        Cartella(dir)
        Using d As New Dialogs
            d.Answer(Of frmSalvaFile)(Sub(f)
                                          f.cbSettings.SelectedIndex = formato
                                          f.BeginInvoke(New Action(AddressOf f.btSalva.PerformClick))
                                      End Sub)
            d.Answer(Of frmAggiornaPID)(Sub(f) f.btChiudi.PerformClick())
            main.MenuStrip1_File_ScriviSuFile.PerformClick()
        End Using
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    ''' <summary>The channels, the bouquet entries and the transponders of the lists shown.</summary>
    Private Function Elenco() As String
        Dim righe As New List(Of String)
        For Each c In tb_ListaCanaliGenerali.OrderBy(Function(x) x.NomeCanale)
            righe.Add(String.Join("|", c.NomeCanale, c.Provider, c.NomeSatellite, c.satPos, c.frequency, c.SymRate, c.Polarization, c.FEC, c.StandardTrasm, c.Modulation,
                                  c.SID, c.TID, c.NID, c.typeCanale, c.Servicetype, c.VPID, c.Audio_pid, c.PCRPID, c.lock, c.HD, c.url))
        Next
        For Each p In tb_ListaPreferiti
            righe.Add(String.Join("|", p.BouquetName, p.TypeBouquet, p.FavoriteType, p.CanaleName, p.satPos, p.SID))
        Next
        For Each s In tb_ListaSatelliti.OrderBy(Function(x) x.position).ThenBy(Function(x) x.frequency)
            righe.Add(String.Join("|", s.SatName, s.position, s.frequency, s.symbol_rate, s.polarization, s.fec_inner, s.system, s.modulation))
        Next
        Return String.Join(vbLf, righe)
    End Function

    ''' <summary>
    ''' Loads campione, checks what the main window lists, saves to a new folder and loads that.
    ''' Returns the saved folder.
    ''' </summary>
    Private Function GiroCompleto(campione As String, formato As Integer, canali As Integer, bouquet As String()) As String
        Avvia()
        Leggi(campione, formato)
        Assert.Equal(canali, main.OlvListaCanali.Items.Count)
        Assert.Equal(bouquet, tb_ListaPreferiti.Select(Function(p) p.BouquetName).Distinct)
        Dim primo = Elenco()
        Dim salvato = Path.Combine(lavoro, "salvato")
        Scrivi(salvato, formato)
        PulisciTabelleServizio()
        Leggi(salvato, formato)
        Assert.Equal(primo, Elenco())
        Return salvato
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(lavoro) Then Directory.Delete(lavoro, True)
    End Sub

    <Fact>
    Public Sub Enigma2V4LoadsSavesAndLoadsAgain()
        Dim salvato = GiroCompleto(CartellaE2(), 0, 6, {"Favourites (TV)", "HD", "Favourites (Radio)"})
        ' The DVB-S2 transponders keep system, modulation, roll-off and pilot in their places.
        Assert.Contains(vbTab & "s 11034000:27500000:1:3:130:2:0:1:2:0:2" & vbLf, File.ReadAllText(Path.Combine(salvato, "lamedb")))
        ' One index line per bouquet, each naming a file that was written.
        Dim indice = File.ReadAllLines(Path.Combine(salvato, "bouquets.tv")).Where(Function(r) r.StartsWith("#SERVICE")).ToList
        Assert.Equal(2, indice.Count)
        Assert.All(indice, Sub(r) Assert.True(File.Exists(Path.Combine(salvato, r.Substring(r.LastIndexOf(":") + 1)))))
        ' The satellites keep their flags.
        Assert.Contains("flags=""1"" position=""130""", File.ReadAllText(Path.Combine(salvato, "satellites.xml")))
    End Sub

    ''' <summary>lamedb5 writes the namespace of 19.2E in lower case: its bouquet entries still find their channels.</summary>
    <Fact>
    Public Sub Enigma2V5LoadsSavesAndLoadsAgain()
        GiroCompleto(CartellaE2(), 1, 6, {"Favourites (TV)", "HD", "Favourites (Radio)"})
        Assert.Equal({"Rai 4 HD", "Das Erste HD", "ZDF HD"}, tb_ListaPreferiti.Where(Function(p) p.BouquetName = "HD" And p.idChannel <> -1).Select(Function(p) p.CanaleName))
    End Sub

    ''' <summary>The provider bouquets saved as "[19.2E] ARD ZDF" give back the provider "ARD ZDF".</summary>
    <Fact>
    Public Sub NeutrinoAPI4LoadsSavesAndLoadsAgain()
        Dim dir = Path.Combine(lavoro, "neutrino")
        StandIns.CopyTree(Path.Combine(StandIns.DataDir, "neutrino"), dir)
        Dim salvato = GiroCompleto(dir, 5, 8, {"Preferiti", "HD"})
        Assert.Contains("<Bouquet name=""[19.2E] ARD ZDF""", File.ReadAllText(Path.Combine(salvato, "bouquets.xml")))
        Assert.Equal("ARD ZDF", tb_ListaCanaliGenerali.First(Function(c) c.NomeCanale = "ZDF HD").Provider)
    End Sub

    ''' <summary>Without webtv.xml the URL entry of the user bouquet "Preferiti" has no channel: it is left out.</summary>
    <Fact>
    Public Sub NeutrinoAPI4LoadsWithoutWebTV()
        Dim dir = Path.Combine(lavoro, "neutrino")
        StandIns.CopyTree(Path.Combine(StandIns.DataDir, "neutrino"), dir)
        File.Delete(Path.Combine(dir, "webtv.xml"))
        Avvia()
        Leggi(dir, 5)
        Assert.Equal({"Preferiti", "HD"}, tb_ListaPreferiti.Select(Function(p) p.BouquetName).Distinct)
        Assert.DoesNotContain(tb_ListaPreferiti, Function(p) p.CanaleName = "News Web")
    End Sub

    ''' <summary>
    ''' Both dialogs' trees open on the saved folder, here named as its parent, and Documenti
    ''' opens them on the home folder: each walked from the root "/" down one level at a time.
    ''' </summary>
    <Fact>
    Public Sub SavedFolderAndDocumentiReachedInBothDialogs()
        Dim casa = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim salvata = Directory.CreateDirectory(Path.Combine(lavoro, "e2", "e2")).FullName
        Cartella(salvata)
        Dim visti As New List(Of String)
        Avvia()
        Using d As New Dialogs
            d.Answer(Of frmCaricaFile)(Sub(f)
                                           visti.Add(f.TreeView1.SelectedNode.FullPath)
                                           f.btDocumenti.PerformClick()
                                           visti.Add(f.TreeView1.SelectedNode.FullPath)
                                           f.btChiudi.PerformClick()
                                       End Sub)
            d.Answer(Of frmSalvaFile)(Sub(f)
                                          visti.Add(f.TreeView1.SelectedNode.FullPath)
                                          f.btDocumenti.PerformClick()
                                          visti.Add(f.TreeView1.SelectedNode.FullPath)
                                          f.btChiudi.PerformClick()
                                      End Sub)
            main.MenuStrip1_File_LeggiDaFile.PerformClick()
            Application.RaiseIdle(EventArgs.Empty)
            main.MenuStrip1_File_ScriviSuFile.PerformClick()
        End Using
        Application.RaiseIdle(EventArgs.Empty)
        Dim attesi = {Replace(salvata, "/", "\"), Replace(casa, "/", "\")}
        Assert.Equal(attesi.Concat(attesi), visti)
        Assert.True(Directory.Exists(visti(1)))
    End Sub

End Class
