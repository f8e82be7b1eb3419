Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' File > Leggi da file and File > Scrivi su file for the Spark, Spark2, ALi3612 and ALi3516
''' settings: each loads, saves and loads again with the same channels and bouquets. The dialogs
''' are answered as a user would; the folder is picked by setting what the tree would set.
''' </summary>
Public Class FormatiTests
    Implements IDisposable

    Private Shared ReadOnly Spark As String = Path.Combine(StandIns.DataDir, "spark")

    <Fact>
    Public Sub SparkLoadSaveLoad()
        Carica(Spark, SettingType.Spark)
        Dim prima = Liste()
        Assert.Equal(8, tb_ListaCanaliGenerali.Count)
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
        Using d As New Dialogs
            d.Messages(False)
            d.Answer(Of frmCaricaFile)(Sub(f) Scegli(f, Spark, -1))
            d.Answer(Of frmCaricaPref)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                                   Try
                                                                                       f.btSalva.PerformClick()
                                                                                   Catch ex As Exception
                                                                                       Console.WriteLine(ex)
                                                                                   End Try
                                                                               End Sub)))
            Dim pref As New frmCaricaPref With {.wsettingType = SettingType.Spark2}
            pref.ShowDialog(Principale)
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

    <Fact>
    Public Sub ALi3612LoadSaveLoad()
        ALiLoadSaveLoad(SettingType.ALi3612, "M3612 prova", &H800000)
    End Sub

    <Fact>
    Public Sub ALi3516LoadSaveLoad()
        ALiLoadSaveLoad(SettingType.ALi3516, "M3516 prova", &H1000000)
    End Sub

    ''' <summary>
    ''' The dump to load is written by the program itself from the Spark sample over a backup made
    ''' here; the second save goes beside the backup, so both picks go through frmSelezionaFile.
    ''' </summary>
    Private Sub ALiLoadSaveLoad(tipo As Integer, versione As String, dimensione As Integer)
        Carica(Spark, SettingType.Spark)
        Dim cartella = Backup(versione, dimensione)
        Dim primo = Salva(tipo, cartella)
        Dim dump = Directory.GetFiles(primo).Single
        Assert.Equal(dimensione, New FileInfo(dump).Length)
        Carica(primo, tipo)
        Dim prima = Liste()
        Assert.Equal(8, tb_ListaCanaliGenerali.Count)
        Assert.Contains("Notizie: News HD", prima)
        Assert.Contains("Radio: Bayern 3", prima)
        Dim secondo = Salva(tipo, cartella, cartella)
        Dim dump2 = Directory.GetFiles(secondo, "eSettings+_*.abs").Single
        Carica(secondo, tipo, Path.GetFileName(dump2))
        Assert.Equal(prima, Liste())
    End Sub

    ''' <summary>The main window is closed after each test, as the start test expects to open it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ESettings_.My.MyProject.Forms.eSettings.Close()
    End Sub

    Private Shared Function Principale() As eSettings
        Dim f As eSettings = ESettings_.My.MyProject.Forms.eSettings
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Picks the folder in frmCaricaFile's tree and clicks Carica; a failed load is closed.</summary>
    Private Shared Sub Scegli(f As frmCaricaFile, cartella As String, indice As Integer)
        If indice >= 0 Then f.cbSettings.SelectedIndex = indice
        f.TreeView1.Nodes.Clear()
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Add(cartella)
        f.BeginInvoke(New Action(Sub()
                                     f.btSalva.PerformClick()
                                     If Not f.IsDisposed Then f.btChiudi.PerformClick()
                                 End Sub))
    End Sub

    ''' <summary>frmSelezionaFile: picks the file (a bare name) when given, else the first.</summary>
    Private Shared Sub ScegliFile(d As Dialogs, file As String)
        d.Answer(Of frmSelezionaFile)(Sub(f)
                                          f.ListBox1.SelectedItem = If(file, f.ListBox1.Items(0))
                                          f.btSalva.PerformClick()
                                      End Sub)
    End Sub

    ''' <summary>File > Leggi da file.</summary>
    Private Shared Sub Carica(cartella As String, tipo As Integer, Optional file As String = Nothing)
        Using d As New Dialogs
            d.Messages(False)
            d.Answer(Of frmCaricaFile)(Sub(f) Scegli(f, cartella, tipo))
            ScegliFile(d, file)
            Dim m = Principale()
            m.MenuStrip1_File.PerformClick()
            m.MenuStrip1_File_LeggiDaFile.PerformClick()
            Assert.Empty(d.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' File > Scrivi su file: the cuts are accepted, the PID update declined; for ALi the backup is
    ''' the file backup.abs in the folder backup, for Spark the tuner settings those of the profile.
    ''' </summary>
    Private Shared Function Salva(tipo As Integer, Optional backup As String = Nothing, Optional cartella As String = Nothing, Optional impostazioni As String = "---") As String
        If cartella Is Nothing Then cartella = Path.Combine(Path.GetTempPath(), "esettings-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(cartella)
        Using d As New Dialogs
            d.Answer(Of frmMessageBox)(Sub(b) CType(If(b.btSalva.Visible, b.btSalva, b.btChiudi), Button).PerformClick())
            d.Answer(Of frmAggiornaPID)(Sub(f) f.btChiudi.PerformClick())
            d.Answer(Of frmCaricaFile)(Sub(f) Scegli(f, backup, -1))
            ScegliFile(d, "backup.abs")
            d.Answer(Of frmSalvaFile)(Sub(f)
                                          f.cbSettings.SelectedIndex = tipo
                                          f.cbImpostDecoder.SelectedItem = f.cbImpostDecoder.Items.Cast(Of DictionaryEntry).First(Function(i) String.Equals(i.Key, impostazioni, StringComparison.OrdinalIgnoreCase))
                                          f.TreeView1.Nodes.Clear()
                                          f.TreeView1.SelectedNode = f.TreeView1.Nodes.Add(cartella)
                                          f.BeginInvoke(New Action(AddressOf f.btSalva.PerformClick))
                                      End Sub)
            Dim m = Principale()
            m.MenuStrip1_File.PerformClick()
            m.MenuStrip1_File_ScriviSuFile.PerformClick()
        End Using
        Return cartella
    End Function

    ''' <summary>
    ''' A backup dump as leggiPosBloccoUSERDB walks it, 0xFF elsewhere: a first header whose
    ''' version names the chip and whose offset leads to the "userdb" header, 128 bytes before the
    ''' user database (0x740000, 0x800000 higher in the 16 MiB layout).
    ''' </summary>
    Private Shared Function Backup(versione As String, dimensione As Integer) As String
        Dim dump(dimensione - 1) As Byte
        For i = 0 To dump.Length - 1
            dump(i) = &HFF
        Next
        Dim userdb = dimensione - &HC0080
        Intestazione(dump, 0, userdb, "boot", versione)
        Intestazione(dump, userdb, &H80, "userdb", versione)
        Dim cartella = Path.Combine(Path.GetTempPath(), "esettings-" & Guid.NewGuid.ToString("N"))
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
                     Select $"{c.NomeCanale}|{c.Provider}|{c.satPos}|{c.frequency}|{c.Polarization}|{c.SymRate}|{c.SID}|{c.TID}|{c.NID}|{c.typeCanale}|{c.VPID}|{c.PCRPID}|{c.PMTPID}|{c.Audio_pid.Replace(" ", "")}|{c.Audio_Lang}|{c.Audio_type}|{c.HD}|{c.criptato}|{c.lock}|{c.skip}").OrderBy(Function(r) r).ToList
        righe.AddRange(From p In tb_ListaPreferiti Select $"{p.BouquetName}: {p.CanaleName}")
        Return righe
    End Function

End Class
