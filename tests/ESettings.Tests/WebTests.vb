Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading

''' <summary>
''' The web jobs from the program's start, through its own proxy setting to the Receiver stand-in
''' serving data/web/&lt;host&gt;/: import from the web sites, the PID update during a save, the
''' update check.
''' </summary>
<Collection("Programma")>
Public Class WebTests
    Implements IDisposable

    ''' <summary>
    ''' The started program, with the proxy set to the stand-in as at a start. A dialog that ends
    ''' itself with Dispose leaves the main window disabled until the message loop idles
    ''' (RiabilitaForm); tests run no loop, so idle is raised here.
    ''' </summary>
    Private Shared Function Avvia(s As StandIns) As eSettings
        Dim f = Programma.Principale
        Application.RaiseIdle(EventArgs.Empty)
        s.SetProxy()
        f.ImpostaProxy()
        Return f
    End Function

    ''' <summary>Later tests go direct again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        myProxy = New Net.WebProxy()
    End Sub

    ''' <summary>
    ''' Strumenti > Importa: ticks Hot Bird 13.0E and Astra 19.2E among the satellites of 00000.cfg,
    ''' downloads from the site chosen, applies. Gives the satellites offered and the TV total shown.
    ''' </summary>
    Private Shared Function Importa(f As eSettings, d As Dialogs, sito As Func(Of frmImportInternet, RadioButton)) As Integer()
        Dim offerti As Integer, tv As Integer
        d.Messages(False).Answer(Of frmImportInternet)(
            Sub(imp)
                offerti = imp.olvListaServizi.Items.Count
                For Each sat As FileImport In imp.olvListaServizi.Objects
                    If sat.position = "130" OrElse sat.position = "192" Then imp.olvListaServizi.CheckObject(sat)
                Next
                sito(imp).Checked = True
                imp.btDownload.PerformClick()
                tv = imp.lblTotTv.Text
                imp.btApplica.PerformClick()
            End Sub)
        f.MenuStrip1_Strumenti.PerformClick()
        f.MenuStrip1_Strumenti_Import.PerformClick()
        Return {offerti, tv}
    End Function

    <Fact>
    Public Sub ImportFromKingOfSatReplacesTheLists()
        AvviaConCampione().olvListaBouquet.SelectedIndex = 0
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Avvia(s)
            Assert.NotEqual(0, f.olvListaPreferiti.Items.Count)
            Assert.Equal({6, 4}, Importa(f, d, Function(imp) imp.optKing))
            Assert.Empty(d.Texts)
            ' No bouquet is left, so no favourites are shown.
            Assert.Equal({0, 0}, {f.olvListaBouquet.Items.Count, f.olvListaPreferiti.Items.Count})
            Assert.Equal("0", f.tss_Tot_CanaliPreferiti.Text)
            Assert.Contains("GET http://fr.kingofsat.net/pos-13E.php", s.Log())
            Assert.Equal(3, tb_ListaSatelliti.Count)
            Assert.Equal(6, f.OlvListaCanali.Items.Count)
            ' HD TV counts as TV, data as data.
            Assert.Equal({"4", "1", "1"}, {f.tss_Tot_Canali_TV.Text, f.tss_Tot_Canali_Radio.Text, f.tss_Tot_Canali_Dati.Text})
            Dim rai4 = tb_ListaCanaliGenerali.Single(Function(c) c.SID = 12003)
            Assert.Equal({"5201;5202;", "ITA;ENG;", "MPEG2;AC3;"}, {rai4.Audio_pid, rai4.Audio_Lang, rai4.Audio_type})
            Assert.Equal({5200, 5210, 5200}, {rai4.VPID, rai4.PMTPID, rai4.PCRPID})
            ' A frequency with decimals is rounded; two audio PIDs with no language both kept.
            Dim sky = tb_ListaCanaliGenerali.Single(Function(c) c.SID = 12004)
            Assert.Equal("0x0900", sky.decodifica)
            Assert.Equal(11034000, sky.frequency)
            Assert.Equal({"5301;5302;", ";;", "MPEG2;MPEG2;"}, {sky.Audio_pid, sky.Audio_Lang, sky.Audio_type})
        End Using
    End Sub

    <Fact>
    Public Sub ImportFromSatChartReplacesTheLists()
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Avvia(s)
            Assert.Equal({6, 3}, Importa(f, d, Function(imp) imp.optSatChart))
            Assert.Empty(d.Texts)
            Assert.Contains("GET http://www.satchart.eu/19.2E.html", s.Log())
            Assert.Equal(3, tb_ListaSatelliti.Count)
            Assert.Equal(5, f.OlvListaCanali.Items.Count)
            Assert.Equal({"3", "1", "1"}, {f.tss_Tot_Canali_TV.Text, f.tss_Tot_Canali_Radio.Text, f.tss_Tot_Canali_Dati.Text})
            Dim erste = tb_ListaCanaliGenerali.Single(Function(c) c.SID = 10301)
            Assert.Equal({"5102;5106;", "DEU;MIS;", "MPEG;AC3;"}, {erste.Audio_pid, erste.Audio_Lang, erste.Audio_type})
            Assert.Equal({5101, 5100, 5101, 11494000}, {erste.VPID, erste.PMTPID, erste.PCRPID, erste.frequency})
        End Using
    End Sub

    ''' <summary>
    ''' Writing to a Neutrino decoder after reading an Enigma2 one: the PID update is offered and,
    ''' answered SI, fills from backupdatiSat_NEW130/192.xml only the PIDs the channels lack; the
    ''' services.xml sent carries them.
    ''' </summary>
    <Fact>
    Public Sub PidUpdateDuringASaveFillsTheMissingPids()
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Avvia(s)
            s.SetProfile("Default", SettingType.Enigma2_V4)
            Dim k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("eSettings+\Default")
            k.SetValue("Dir1", "/etc/tuxbox/")
            k.SetValue("Dir2", "/etc/enigma2/")
            k.SetValue("FTPPassivo", True)
            Dim leggi As New frmCaricaFTP
            leggi.Show()
            leggi.btSalva.PerformClick()
            k.SetValue("CodSettings", CInt(SettingType.NeutrinoAPI4))
            k.SetValue("Dir1", "/var/tuxbox/config/")
            k.SetValue("Dir2", "/var/tuxbox/config/zapit/")
            Dim offerto As Boolean
            d.Messages(False).Answer(Of frmAggiornaPID)(
                Sub(p)
                    offerto = True
                    p.btSalva.PerformClick()
                End Sub)
            Dim scrivi As New frmSalvaFTP
            scrivi.Show()
            scrivi.btSalva.PerformClick()
            Assert.True(offerto)
            Assert.Empty(d.Texts)
            Assert.Contains("GET http://satchannels.example/channel/backupdatiSat_NEW130.xml", s.Log())
            Assert.Contains("GET http://satchannels.example/channel/backupdatiSat_NEW192.xml", s.Log())
            Dim c = tb_ListaCanaliGenerali.ToDictionary(Function(x) x.NomeCanale)
            ' Missing PIDs are filled, present ones kept.
            Assert.Equal({7001, 7000, "7001;", "ITA;"}, {c("Rai Radio 1").PCRPID, c("Rai Radio 1").PMTPID, c("Rai Radio 1").Audio_pid, c("Rai Radio 1").Audio_Lang})
            Assert.Equal({5200, 5200, 5210, "5201;5202;", "MPEG2;AC3;"}, {c("Rai 4 HD").VPID, c("Rai 4 HD").PCRPID, c("Rai 4 HD").PMTPID, c("Rai 4 HD").Audio_pid, c("Rai 4 HD").Audio_type})
            Assert.Equal({512, 512, 258, "640;"}, {c("Rai 1").VPID, c("Rai 1").PCRPID, c("Rai 1").PMTPID, c("Rai 1").Audio_pid})
            Assert.Equal({5010, 5100}, {c("Das Erste HD").VPID, c("Das Erste HD").PMTPID})
            ' Rai 2 is not in the database: left as read.
            Assert.Equal(-1, c("Rai 2").PMTPID)
            Dim services = File.ReadAllText(Path.Combine(s.FtpRoot, "var", "tuxbox", "config", "zapit", "services.xml"))
            Assert.Contains("n=""Rai 4 HD"" t=""19"" v=""1450"" a=""1451"" p=""1450"" pmt=""145a""", services)
        End Using
    End Sub

    Private Shared ReadOnly Aggiornamento As String = Path.Combine(Path.GetTempPath, "eSettings+")

    ''' <summary>
    ''' The update site offers the program's own version (My.Application reads it from the entry
    ''' assembly: here the test runner) or the next one.
    ''' </summary>
    Private Shared Sub Pubblica(s As StandIns, nuova As Boolean)
        Dim v = ESettings_.My.MyProject.Application.Info.Version
        File.WriteAllText(Path.Combine(s.HttpRoot, "updates.example", "update_prod", "update.dat"), New Version(v.Major, v.Minor, v.Build, v.Revision + If(nuova, 1, 0)).ToString)
    End Sub

    ''' <summary>Keeps what is posted to it, for the test to run or to leave.</summary>
    Private Class Coda
        Inherits SynchronizationContext
        Public ReadOnly Posti As New BlockingCollection(Of Action)
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            Posti.Add(Sub() d(state))
        End Sub
    End Class

    <Fact>
    Public Sub MenuCheckSaysUpToDateOrConnectionFailed()
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Avvia(s)
            d.Messages(False)
            Pubblica(s, False)
            f.MenuStrip1_Help.PerformClick()
            f.MenuStrip1_Help_Aggiorna.PerformClick()
            File.Delete(Path.Combine(s.HttpRoot, "updates.example", "update_prod", "update.dat"))
            f.MenuStrip1_Help_Aggiorna.PerformClick()
            Assert.Equal({msg040, msg018}, d.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Aiuto > Controlla aggiornamenti with a newer version: the window shows readme.txt, SI downloads
    ''' update.zip and extracts it into %TEMP%\eSettings+. What comes next, ExtractionFinished starting
    ''' AutoUpdate.exe and End, would end the test run: its call is left in the queue, not run.
    ''' </summary>
    <Fact>
    Public Sub UpdateAvailableIsDownloadedAndExtracted()
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Avvia(s)
            Pubblica(s, True)
            ' update.zip holds the AutoUpdate stand-in, built beside the tests.
            Dim zip = Path.Combine(s.HttpRoot, "zip")
            Directory.CreateDirectory(zip)
            File.Copy("AutoUpdate.exe", Path.Combine(zip, "AutoUpdate.exe"))
            Type.GetType("System.IO.Compression.ZipFile, System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").
                GetMethod("CreateFromDirectory", {GetType(String), GetType(String)}).Invoke(Nothing, {zip, Path.Combine(s.HttpRoot, "updates.example", "update_prod", "update.zip")})
            If Directory.Exists(Aggiornamento) Then Directory.Delete(Aggiornamento, True)
            Dim testo As String = Nothing, fine As Action = Nothing
            d.Messages(False).Answer(Of frmAggiornaAppl)(
                Sub(agg)
                    testo = agg.rtbInfocorpo.Text
                    Dim ui = SynchronizationContext.Current
                    Dim coda As New Coda
                    SynchronizationContext.SetSynchronizationContext(coda)
                    Try
                        agg.btSalva.PerformClick()
                        ' Progress and completion (which starts the extraction) are run ...
                        Do Until Directory.Exists(Aggiornamento)
                            Dim a As Action = Nothing
                            If Not coda.Posti.TryTake(a, 10000) Then Exit Do
                            a()
                        Loop
                        ' ... ExtractionFinished is only awaited.
                        coda.Posti.TryTake(fine, 10000)
                    Finally
                        SynchronizationContext.SetSynchronizationContext(ui)
                    End Try
                    agg.btChiudi.PerformClick()
                End Sub)
            f.MenuStrip1_Help.PerformClick()
            f.MenuStrip1_Help_Aggiorna.PerformClick()
            Assert.StartsWith("Version 2.0.0.1", testo)
            Assert.Contains("GET http://updates.example/update_prod/update.zip", s.Log())
            Assert.NotNull(fine)
            Assert.Equal(File.ReadAllBytes("AutoUpdate.exe"), File.ReadAllBytes(Path.Combine(Aggiornamento, "AutoUpdate.exe")))
            Assert.Empty(d.Texts)
            Directory.Delete(Aggiornamento, True)
        End Using
    End Sub

    ''' <summary>
    ''' The check the start makes (the main form's Load calls InizializzaConnessioni(False)): with the
    ''' update site unreachable (the proxy's port closed) nothing is said and it returns at once; with
    ''' a newer version the update window opens.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheUpdateWindowOnlyWhenAnUpdateExists()
        Using s As New StandIns("web"), d As New Dialogs
            Dim f = Programma.Principale
            Dim chiusa As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            chiusa.Start()
            chiusa.Stop()
            Dim k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("eSettings+")
            k.SetValue("Proxy", True)
            k.SetValue("urlProxy", "127.0.0.1")
            k.SetValue("portProxy", CType(chiusa.LocalEndpoint, Net.IPEndPoint).Port)
            f.ImpostaProxy()
            Dim mostrata As Boolean
            d.Messages(False).Answer(Of frmAggiornaAppl)(
                Sub(agg)
                    mostrata = True
                    agg.btChiudi.PerformClick()
                End Sub)
            Dim t = Stopwatch.StartNew
            f.InizializzaConnessioni(False)
            t.Stop()
            Assert.False(mostrata)
            Assert.InRange(t.ElapsedMilliseconds, 0, 2000)
            Avvia(s)
            Pubblica(s, True)
            f.InizializzaConnessioni(False)
            Assert.True(mostrata)
            Assert.Empty(d.Texts)
        End Using
    End Sub

End Class
