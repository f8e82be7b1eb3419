Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' File > Leggi da file and File > Scrivi su file for the Spark, Spark2 and ALi3612
''' settings: each loads, saves and loads again with the same channels and bouquets. The dialogs
''' are answered as a user would; each opens on the folder kept in the registry (Filepath).
''' </summary>
<Collection("Programma")>
Public Class FormatiTests
    Implements IDisposable

    Private ReadOnly main As eSettings = Programma.Principale
    Private ReadOnly lavoro As String = Path.Combine(Path.GetTempPath(), "esettings-fmt-" & Guid.NewGuid.ToString("N"))
    Private Shared ReadOnly Spark As String = Path.Combine(StandIns.DataDir, "spark")

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(lavoro) Then Directory.Delete(lavoro, True)
    End Sub

    <Fact>
    Public Sub SparkLoadSaveLoad()
        Carica(Spark, SettingType.Spark)
        ' A Standard LNB on 10600 alone and a Universal one on 11300 alone come back as saved.
        For Each t In tb_ListaSatelliti.Where(Function(x) x.position <> 8888)
            t.lnb_type = If(t.SatName = "Hot Bird 13E", "Standard", "Universal")
            t.lnb_low = 0
            t.lnb_high = If(t.SatName = "Hot Bird 13E", 10600, 11300)
        Next
        Dim prima = Liste()
        Assert.Equal(8, main.OlvListaCanali.Items.Count)
        Assert.Contains("Notizie: News HD", prima)
        Dim out = Salva(SettingType.Spark)
        Assert.Contains("progdb_version=""1.0.0""", File.ReadAllText(Path.Combine(out, "tv_prog.xml")))
        Carica(out, SettingType.Spark)
        Assert.Equal(prima, Liste())
    End Sub

    ''' <summary>Spark2 with the tuner settings frmCaricaPref reads from a sat.xml into a profile.</summary>
    <Fact>
    Public Sub Spark2SavesTheTunerSettingsOfTheProfile()
        Dim impost As String
        Cartella(Spark)
        Using d As New Dialogs
            d.Messages(False)
            d.Answer(Of frmCaricaFile)(Sub(f) f.btSalva.PerformClick())
            d.Answer(Of frmCaricaPref)(Sub(f) f.BeginInvoke(New Action(AddressOf f.btSalva.PerformClick)))
            Dim pref As New frmCaricaPref With {.wsettingType = SettingType.Spark2}
            Assert.Equal(CercaTraduzione("carica", s_Lingua), pref.btSalva.Text)
            pref.ShowDialog(main)
            impost = pref.buffer_setting
        End Using
        Assert.Equal(26, impost.Split(";"c).Length)
        Dim profilo = Registry.CurrentUser.CreateSubKey("eSettings+\Spark2 prova")
        Try
            profilo.SetValue("Settings", CInt(SettingType.Spark2))
            profilo.SetValue("impostDecoder", impost)
            Carica(Spark, SettingType.Spark2)
            Dim prima = Liste()
            Dim out = Salva(SettingType.Spark2, impostazioni:="Spark2 prova")
            Dim sat = File.ReadAllText(Path.Combine(out, "sat.xml"))
            Assert.Contains("progdb_version=""2.0.54"" tuner_num=""2"" longitude=""12"" latitude=""45""", sat)
            Assert.Contains("lnb=""Uni.(9750/10600)"" k22=""OFF"" v12=""OFF"" diseqc1.0=""OFF""", sat)
            Carica(out, SettingType.Spark2)
            Assert.Equal(prima, Liste())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("eSettings+\Spark2 prova")
        End Try
    End Sub

    ''' <summary>
    ''' The dump to load is written by the program itself from the Spark sample over a backup made
    ''' here; the second save goes beside the backup, so the load picks it in frmSelezionaFile.
    ''' </summary>
    <Fact>
    Public Sub ALi3612LoadSaveLoad()
        Dim tipo = SettingType.ALi3612
        Carica(Spark, SettingType.Spark)
        Dim cartella = Backup("M3612 prova", &H800000)
        Dim primo = Salva(tipo, cartella)
        Assert.Equal(&H800000, New FileInfo(Directory.GetFiles(primo).Single).Length)
        Carica(primo, tipo)
        Dim prima = Liste()
        Assert.Equal(8, main.OlvListaCanali.Items.Count)
        Assert.Contains("Notizie: News HD", prima)
        Assert.Contains("Radio: Bayern 3", prima)
        Dim secondo = Salva(tipo, cartella, cartella)
        Carica(secondo, tipo, Path.GetFileName(Directory.GetFiles(secondo, "eSettings+_*.abs").Single))
        Assert.Equal(prima, Liste())
    End Sub

    ''' <summary>A dump whose only header is not "userdb" and has OFFSET 0 is refused, not walked forever.</summary>
    <Fact>
    Public Sub ALi3612DumpWithoutUserdbIsRefused()
        Dim dump(&HFFFF) As Byte
        Intestazione(dump, 0, 0, "boot", "M3612 prova")
        ' Disposing the reader ends a walk that does not stop by itself.
        Using lettore As New BinaryReader(New MemoryStream(dump))
            Dim lettura = Task.Run(Function() leggiPosBloccoUSERDB(lettore, SettingType.ALi3612))
            Assert.True(lettura.Wait(5000), "leggiPosBloccoUSERDB did not end")
            Assert.False(lettura.Result)
        End Using
    End Sub

    ''' <summary>
    ''' A cable channel (no ALi transponder: satPos 7777 gets none) and its favourite are left out;
    ''' a second conversion gives the same favourites.
    ''' </summary>
    <Fact>
    Public Sub ALi3612LeavesOutAChannelWithNoTransponder()
        Carica(Spark, SettingType.Spark)
        Dim cavo As New ListaCanali With {.id = tb_ListaCanaliGenerali.Max(Function(c) c.id) + 1, .NomeCanale = "Cavo", .satPos = 7777, .frequency = 346000, .SymRate = 6900000, .TID = 1, .NID = 1, .SID = 1}
        w_tb_ListaCanaliGenerali = tb_ListaCanaliGenerali.Append(cavo).ToList
        w_tb_ListaPreferiti = tb_ListaPreferiti.Append(New ListaPreferiti With {.IDBouquet = 0, .idChannel = cavo.id, .CanaleName = "Cavo", .FavoriteType = 1}).ToList
        w_tb_ListaSatelliti = tb_ListaSatelliti.ToList
        Generic_to_ALi3612()
        Generic_to_ALi3612()
        Assert.Equal(tb_ListaCanaliGenerali.Count, w_tb_ALi3612_Ch.Count)
        Assert.Equal(tb_ListaPreferiti.Where(Function(p) p.CanaleName <> "").Count, w_tb_ALi3612_Fav.Count)
    End Sub

    ''' <summary>File > Leggi da file; file is the one picked in frmSelezionaFile. No message may come.</summary>
    Private Sub Carica(dir As String, tipo As Integer, Optional file As String = Nothing)
        Cartella(dir)
        Using d As New Dialogs
            d.Messages(False)
            d.Answer(Of frmCaricaFile)(Sub(f)
                                           f.cbSettings.SelectedIndex = tipo
                                           f.BeginInvoke(New Action(AddressOf f.btSalva.PerformClick))
                                       End Sub)
            d.Answer(Of frmSelezionaFile)(Sub(f)
                                              f.ListBox1.SelectedItem = file
                                              f.btSalva.PerformClick()
                                          End Sub)
            Application.RaiseIdle(EventArgs.Empty)
            main.MenuStrip1_File.PerformClick()
            main.MenuStrip1_File_LeggiDaFile.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' File > Scrivi su file into a new folder (or dir): the cuts are accepted, the PID update
    ''' declined; for ALi the backup dump is picked in the folder backup, for Spark the tuner
    ''' settings are those of the profile impostazioni.
    ''' </summary>
    Private Function Salva(tipo As Integer, Optional backup As String = Nothing, Optional dir As String = Nothing, Optional impostazioni As String = "---") As String
        If dir Is Nothing Then dir = Path.Combine(lavoro, Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Cartella(dir)
        Using d As New Dialogs
            d.Answer(Of frmMessageBox)(Sub(b) CType(If(b.btSalva.Visible, b.btSalva, b.btChiudi), Button).PerformClick())
            d.Answer(Of frmAggiornaPID)(Sub(f) f.btChiudi.PerformClick())
            d.Answer(Of frmCaricaFile)(Sub(f) f.btSalva.PerformClick())
            d.Answer(Of frmSalvaFile)(Sub(f)
                                          f.cbSettings.SelectedIndex = tipo
                                          f.cbImpostDecoder.SelectedItem = f.cbImpostDecoder.Items.Cast(Of DictionaryEntry).First(Function(i) String.Equals(i.Key, impostazioni, StringComparison.OrdinalIgnoreCase))
                                          If backup IsNot Nothing Then Cartella(backup)
                                          f.BeginInvoke(New Action(AddressOf f.btSalva.PerformClick))
                                      End Sub)
            Application.RaiseIdle(EventArgs.Empty)
            main.MenuStrip1_File.PerformClick()
            main.MenuStrip1_File_ScriviSuFile.PerformClick()
        End Using
        Application.RaiseIdle(EventArgs.Empty)
        Return dir
    End Function

    ''' <summary>
    ''' A backup dump as leggiPosBloccoUSERDB walks it, 0xFF elsewhere: a first header whose
    ''' version names the chip and whose offset leads to the "userdb" header, 128 bytes before the
    ''' user database (0x740000, 0x800000 higher in the 16 MiB layout).
    ''' </summary>
    Private Function Backup(versione As String, dimensione As Integer) As String
        Dim dump(dimensione - 1) As Byte
        For i = 0 To dump.Length - 1
            dump(i) = &HFF
        Next
        Dim userdb = dimensione - &HC0080
        Intestazione(dump, 0, userdb, "boot", versione)
        Intestazione(dump, userdb, &H80, "userdb", versione)
        Dim cartella = Path.Combine(lavoro, "backup")
        Directory.CreateDirectory(cartella)
        File.WriteAllBytes(Path.Combine(cartella, "backup.abs"), dump)
        Return cartella
    End Function

    ''' <summary>ID, LEN, OFFSET (its hex text read big-endian), CRC, then name and version in 16 bytes each.</summary>
    Private Shared Sub Intestazione(dump As Byte(), pos As Integer, offset As Integer, nome As String, versione As String)
        Array.Clear(dump, pos, 48)
        Dim o = BitConverter.GetBytes(offset)
        Array.Reverse(o)
        o.CopyTo(dump, pos + 8)
        Encoding.ASCII.GetBytes(nome).CopyTo(dump, pos + 16)
        Encoding.ASCII.GetBytes(versione).CopyTo(dump, pos + 32)
    End Sub

    ''' <summary>The channels, sorted, then the bouquets of the main window's lists, a line each.</summary>
    Private Shared Function Liste() As List(Of String)
        Dim righe = (From c In tb_ListaCanaliGenerali
                     Select $"{c.NomeCanale}|{c.Provider}|{c.satPos}|{c.frequency}|{c.Polarization}|{c.SymRate}|{c.FEC}|{c.Modulation}|{c.StandardTrasm}|{c.SID}|{c.TID}|{c.NID}|{c.typeCanale}|{c.VPID}|{c.PCRPID}|{c.PMTPID}|{c.Audio_pid.Replace(" ", "")}|{c.Audio_Lang}|{c.Audio_type}|{c.HD}|{c.criptato}|{c.lock}|{c.skip}").OrderBy(Function(r) r).ToList
        righe.AddRange(From p In tb_ListaPreferiti Select $"{p.BouquetName}: {p.CanaleName}")
        righe.AddRange((From t In tb_ListaSatelliti Select $"{t.SatName}|{t.position}|{t.frequency}|{t.symbol_rate}|{t.polarization}|{t.fec_inner}|{t.system}|{t.modulation}|{t.BandWidth}|{t.lnb_type}|{t.lnb_low}|{t.lnb_high}").OrderBy(Function(r) r))
        Return righe
    End Function

End Class
