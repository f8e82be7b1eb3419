Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The receiver over FTP and Telnet, against the stand-ins: File > Leggi da decoder (frmCaricaFTP),
''' File > Scrivi su decoder (frmSalvaFTP), Strumenti > Confronta with the decoder
''' (frmConfrontaFile) and the profile window's connection test (frmConfigura).
''' </summary>
<Collection("Programma")>
Public Class DecoderTests

    ''' <summary>Points the Default profile at the stand-ins, with the folders the profile window sets
    ''' for the system.</summary>
    Private Shared Sub Profilo(s As StandIns, cod As Integer)
        Dim principale = Programma.Principale
        s.SetProfile("Default", cod)
        Dim k = Registry.CurrentUser.CreateSubKey("eSettings+\Default")
        k.SetValue("Dir1", If(cod = SettingType.NeutrinoAPI4, "/var/tuxbox/config/", "/etc/tuxbox/"))
        k.SetValue("Dir2", If(cod = SettingType.NeutrinoAPI4, "/var/tuxbox/config/zapit/", "/etc/enigma2/"))
        k.SetValue("FTPPassivo", True)
    End Sub

    Private Shared Sub LeggiDaDecoder()
        Dim f As New frmCaricaFTP
        f.Show()
        f.btSalva.PerformClick()
        Assert.True(f.IsDisposed, "the dialog closes itself after loading")
    End Sub

    Private Shared Function Nomi(olv As ListView) As List(Of String)
        Return olv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
    End Function

    ''' <summary>The lists the main window shows are the decoder's.</summary>
    <Theory>
    <InlineData(0, "Rai 1|Rai Radio 1|ZDF HD", 3)>
    <InlineData(1, "Rai 1|Rai Radio 1|ZDF HD", 3)>
    <InlineData(5, "Rai 1|Rai Radio 1|Web News", 1)>
    Public Sub ReadFromTheDecoderShowsTheLists(cod As Integer, canali As String, bouquet As Integer)
        Using s As New StandIns
            Profilo(s, cod)
            LeggiDaDecoder()
            Dim lista = tb_ListaCanaliGenerali.Select(Function(c) c.NomeCanale).ToList()
            For Each c In canali.Split("|"c)
                Assert.Contains(c, lista)
            Next
            Assert.Equal(bouquet, tb_ListaPreferiti.Select(Function(p) p.IDBouquet).Distinct().Count())
        End Using
    End Sub

    ''' <summary>What was read is written back: the files replace the receiver's (V4 deletes the old
    ''' userbouquets first) and the Telnet stand-in records the restart, with the message for the
    ''' receiver's screen URL-encoded.</summary>
    <Theory>
    <InlineData(0, "etc/enigma2/lamedb", "killall -9 enigma2")>
    <InlineData(5, "var/tuxbox/config/zapit/services.xml", "reboot")>
    Public Sub WriteToTheDecoderSendsTheFilesAndRestartsIt(cod As Integer, file As String, riavvio As String)
        Using s As New StandIns, d As New Dialogs
            d.Messages(False).Answer(Of frmAggiornaPID)(Sub(f) f.btChiudi.PerformClick())
            ' Chiudi, clicked while the files are being written, does not dispose the dialog.
            d.Answer(Of frmSalvaFTP)(Sub(f)
                                         f.btChiudi.PerformClick()
                                         Assert.False(f.IsDisposed)
                                     End Sub)
            Profilo(s, cod)
            LeggiDaDecoder()
            Dim remoto = Path.Combine(s.FtpRoot, file)
            IO.File.WriteAllText(remoto, "stale")
            Dim w As New frmSalvaFTP
            w.Show()
            w.btSalva.PerformClick()
            Assert.True(w.IsDisposed, "the dialog closes itself after writing")
            Assert.Empty(d.Texts)
            Assert.Contains("Das Erste HD", IO.File.ReadAllText(remoto))
            If cod = SettingType.Enigma2_V4 Then
                Dim enigma2 = Path.Combine(s.FtpRoot, "etc/enigma2")
                Assert.False(IO.File.Exists(Path.Combine(enigma2, "userbouquet.hd.tv")))
                Dim bouquets = IO.File.ReadAllText(Path.Combine(enigma2, "bouquets.tv"))
                For Each nome In Directory.GetFiles(enigma2, "userbouquet.*.tv")
                    Assert.Contains(Path.GetFileName(nome), bouquets)
                Next
            End If
            Assert.Contains("TELNET login root", s.Log())
            Assert.Contains("TELNET " & riavvio, s.Log())
            Assert.Matches("TELNET wget .*""http://localhost/[a-z/]+message\?[a-z]+=eSettings%2B%20", s.Log())
        End Using
    End Sub

    ''' <summary>With the receiver's Telnet closed, the files are written and the log tells that the
    ''' restart could not be sent.</summary>
    <Fact>
    Public Sub WriteToTheDecoderWithTelnetClosedSaysSo()
        Using s As New StandIns
            Profilo(s, SettingType.Enigma2_V4)
            LeggiDaDecoder()
            Dim chiusa As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            chiusa.Start()
            Registry.CurrentUser.CreateSubKey("eSettings+\Default").SetValue("PortaTelnet", CType(chiusa.LocalEndpoint, Net.IPEndPoint).Port)
            chiusa.Stop()
            Dim w As New frmSalvaFTP
            Try
                w.Show()
                w.btSalva.PerformClick()
                Assert.Contains("Telnet error connection", w.txtMessaggio.Text)
                Assert.True(w.btChiudi.Enabled)
            Finally
                w.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>The Telnet login of the restart finds the prompt at the end of a reply longer than one
    ''' receive buffer.</summary>
    <Fact>
    Public Sub TelnetLoginFindsThePromptAfterALongReply()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' The login as a receiver gives it, then a long message of the day and the prompt in one write.
        Task.Run(Sub()
                     Using c = l.AcceptTcpClient(), r As New StreamReader(c.GetStream)
                         Dim scrivi = Sub(t As String) c.GetStream.Write(Text.Encoding.ASCII.GetBytes(t), 0, t.Length)
                         scrivi("login: ")
                         r.ReadLine()
                         scrivi("Password: ")
                         r.ReadLine()
                         scrivi(String.Concat(Enumerable.Repeat("Welcome to the receiver, a line of the message of the day." & vbCrLf, 4000)) & "root@box:~# ")
                         r.ReadLine()
                     End Using
                 End Sub)
        Dim telnet As New Telnet_Class
        Dim connesso = telnet.Connect("127.0.0.1", CType(l.LocalEndpoint, Net.IPEndPoint).Port, "root", "root")
        telnet.Close()
        l.Stop()
        Assert.True(connesso)
    End Sub

    ''' <summary>A service renamed on the receiver shows as changed, and nothing else does.</summary>
    <Fact>
    Public Sub CompareWithTheDecoderShowsTheDifferences()
        Using s As New StandIns
            Profilo(s, SettingType.Enigma2_V4)
            Dim c As New frmConfrontaFile
            Try
                LeggiDaDecoder()
                Dim lamedb = Path.Combine(s.FtpRoot, "etc/enigma2/lamedb")
                IO.File.WriteAllText(lamedb, IO.File.ReadAllText(lamedb).Replace("ZDF HD", "ZDF HD neu"))
                c.Show()
                Using d As New Dialogs
                    d.Messages(False).Answer(Of frmCaricaFTP)(Sub(f) f.btSalva.PerformClick())
                    c.btDaDecoder.PerformClick()
                    Assert.Empty(d.Texts)
                End Using
                Assert.Equal({"ZDF HD neu"}, Nomi(c.olvListaServizi))
                Assert.Equal("MOD", c.olvListaServizi.Items(0).SubItems(7).Text)
            Finally
                c.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>Configura > Profili, Test connessione: the message tells success, no FTP server, or a
    ''' receiver without the system's folder.</summary>
    <Theory>
    <InlineData(True, "/etc/enigma2/", "msg019")>
    <InlineData(False, "/etc/enigma2/", "msg021")>
    <InlineData(True, "/etc/neutrino/", "msg020")>
    Public Sub TestConnectionTellsWhetherTheReceiverAnswers(ftpServer As Boolean, dir2 As String, messaggio As String)
        Using s As New StandIns, d As New Dialogs
            d.Messages(False)
            Profilo(s, SettingType.Enigma2_V4)
            Dim k = Registry.CurrentUser.CreateSubKey("eSettings+\Default")
            k.SetValue("Dir2", dir2)
            If Not ftpServer Then k.SetValue("PortaFTP", 1)
            Dim f As New frmConfigura
            Try
                f.Show()
                f.olvProfili.SelectedIndex = Nomi(f.olvProfili).FindIndex(Function(n) n.ToLower = "default")
                f.btTestConnessione.PerformClick()
                Assert.Equal({GetType(Modulo_Generico).GetField(messaggio).GetValue(Nothing)}, d.Texts)
            Finally
                f.Dispose()
            End Try
        End Using
    End Sub

End Class
