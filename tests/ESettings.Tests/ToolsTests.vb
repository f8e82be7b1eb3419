Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Strumenti > Telnet and Analizer, and the Streaming menus, against the receiver's stand-ins.
''' </summary>
<Collection("Programma")>
Public Class ToolsTests

    ''' <summary>The program after its start, with the Default profile on the stand-ins.</summary>
    Private Shared Function Avvia(s As StandIns) As eSettings
        ' The streaming port set here is the 8001 that the player URL checked in the streaming
        ' test is built with.
        Avvia = Programma.Principale
        s.SetProfile("Default", SettingType.Enigma2_V4)
        Registry.CurrentUser.CreateSubKey("eSettings+\Default").SetValue("portaStreaming", 8001)
    End Function

    ''' <summary>Types a line in the console and presses Enter, as a user does.</summary>
    Private Shared Sub Digita(console As RichConsole, testo As String)
        console.AppendText(testo)
        ' ProcessCmdKey is not public, so it is called through reflection with an empty Message
        ' and Enter, just as the console receives the key.
        GetType(RichConsole).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(console, {New Message, Keys.Enter})
    End Sub

    <Fact>
    Public Sub TelnetConsoleLogsInAndSendsACommandUnchanged()
        Using s As New StandIns, f As New frmConsoleTelnet
            Avvia(s)
            f.Show()
            Assert.Equal(s.PortTelnet.ToString, f.txtPort.Text)
            f.btConnetti.PerformClick()
            Assert.EndsWith("receiver login: ", f.RichConsole1.Text)
            ' The first line is the login name and the second is the password.
            Digita(f.RichConsole1, "root")
            Digita(f.RichConsole1, "root")
            ' A pipe, a semicolon, $, a redirect, a tilde, an ampersand, a plus and quotes: the
            ' log must show them exactly as typed, ended by a newline.
            Digita(f.RichConsole1, "ls | grep x; echo $HOME > ~/a & c+d ""q""")
            Assert.Contains("TELNET login root", s.Log())
            Assert.Contains("TELNET ls | grep x; echo $HOME > ~/a & c+d ""q""" & Environment.NewLine, s.Log())
            Assert.EndsWith("c+d ""q""" & vbLf & vbLf & "root@receiver:~# ", f.RichConsole1.Text)
            ' The server closes the session on exit without a word: nothing to show, and no error.
            Digita(f.RichConsole1, "exit")
            Assert.Contains("TELNET exit", s.Log())
            ' A server that takes the connection and says nothing (it resets it after 20 s): a
            ' warning, and the window is free again in time.
            Dim muto As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            muto.Start()
            Task.Run(Sub()
                         Using c = muto.AcceptSocket()
                             Threading.Thread.Sleep(20000)
                             ' Linger on with a zero timeout makes disposing the socket abort the
                             ' connection with a reset instead of a normal close.
                             c.LingerState = New Net.Sockets.LingerOption(True, 0)
                         End Using
                     End Sub)
            f.txtPort.Text = CType(muto.LocalEndpoint, Net.IPEndPoint).Port.ToString
            Using d As New Dialogs
                d.Messages(False)
                Dim tempo = Stopwatch.StartNew
                f.btConnetti.PerformClick()
                ' The click has already returned here, inside the 15 s checked next and so before
                ' the reset, so the wait is ended by the client, not by the server.
                muto.Stop()
                Assert.Single(d.Texts)
                Assert.InRange(tempo.Elapsed.TotalSeconds, 0, 15)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AnalizerListsBouquetsAndServicesZapsAndShowsTheSignal()
        Using s As New StandIns, f As New frmAnalizer
            Avvia(s)
            f.Show()
            f.btAvvia.PerformClick()
            Dim bouquet = f.TreeView1.Nodes(0).Nodes
            ' The root node's children are the bouquets, listed in the order the receiver gives
            ' them.
            Assert.Equal({"Favourites (TV)", "HD"}, bouquet.Cast(Of TreeNode).Select(Function(n) n.Text))
            bouquet(0).Expand()
            Assert.Equal({"Rai 1", "Rai 2"}, bouquet(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            f.TreeView1.SelectedNode = bouquet(0).Nodes(0)
            Assert.Contains("HTTP GET /web/zap?sRef=1:0:1:D49:1388:13E:820000:0:0:0: ", s.Log())
            Assert.Equal("Rai 1", f.TextBox5.Text)
            ' Tone on: the sample's 83% snr picks the third sound, played (silently here) in the background.
            f.btAudio.PerformClick()
            Dim limite = Date.Now.AddSeconds(5)
            ' The sound is picked in the background, so messages are pumped for up to 5 s until
            ' current_sound leaves -1.
            Do While f.current_sound = -1 AndAlso Date.Now < limite
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal({"12.50dB", "83%", "0", "91%"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.TextBox4.Text})
            ' 12.50dB shows as 125, ten times the value, while the snr 83% and the 91% map
            ' straight onto their bars.
            Assert.Equal({125, 83, 91}, {f.ProgressBar1.Value, f.ProgressBar2.Value, f.ProgressBar4.Value})
            Assert.Equal(Color.Red, f.ProgressBar2.ForeColor)
            Assert.Equal(2, f.current_sound)
            f.btAvvia.PerformClick()
            ' A second press stops the analysis, clearing the snr bar and resetting the sound to
            ' -1.
            Assert.Equal({0, -1}, {f.ProgressBar2.Value, f.current_sound})
            ' With the interval box empty, Avvia says it cannot start and leaves the form stopped.
            Using d As New Dialogs
                d.Messages(False)
                f.txtmillsec.Text = ""
                f.btAvvia.PerformClick()
                Assert.Equal({msg023}, d.Texts)
                Assert.False(f.Timer1.Enabled)
                Assert.False(f.txtmillsec.ReadOnly)
                ' The button text is back to the translation of "avvia" for the current language,
                ' so the form can be started again.
                Assert.Equal(CercaTraduzione("avvia", s_Lingua), f.btAvvia.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub StreamingPlaysTheChannelAndItsButtonsWork()
        ' VLC is "present" when HKLM's uninstall list names it (Mono keeps HKLM in /etc/mono/registry).
        Const vlc = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\VLC media player"
        ' The test records whether the VLC key and SOFTWARE\Microsoft already existed, so Finally
        ' removes only what it created: the whole Microsoft tree if that was missing, otherwise
        ' just the VLC key.
        Dim presente = Registry.LocalMachine.OpenSubKey(vlc) IsNot Nothing
        Dim microsoft = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft") IsNot Nothing
        ' CreateSubKey returns an open key, and it is closed at once since only its existence
        ' matters.
        Registry.LocalMachine.CreateSubKey(vlc).Close()
        Using s As New StandIns, d As New Dialogs
            Dim main = Avvia(s)
            Try
                ' SID D49, TID 1388, NID 13E and namespace "00820000" make the reference
                ' 1:0:1:D49:1388:13E:820000:0:0:0, with the namespace's leading zeros dropped.
                Dim rai1 As New ListaCanali With {.id = 1, .NomeCanale = "Rai 1", .typeCanale = 0, .SID = &HD49, .TID = &H1388, .NID = &H13E, .NameSpaces = "00820000"}
                tb_ListaCanaliGenerali = New List(Of ListaCanali) From {rai1}
                main.OlvListaCanali.SetObjects(tb_ListaCanaliGenerali)
                main.OlvListaCanali.SelectedObject = rai1
                Dim visto As New List(Of String)
                d.Answer(Of frmPlayerVideo)(
                    Sub(p)
                        visto.Add(p.AxVLCPlugin21.Text)
                        visto.Add(p.lblEpgTitolo.Text)
                        ' One step down gives 90 on both the player and the bar. The first btAudio
                        ' press mutes to 0, and the second restores 90.
                        p.bt_meno.PerformClick()
                        visto.Add(p.AxVLCPlugin21.volume & " " & p.pbVolume.Value)
                        p.btAudio.PerformClick()
                        visto.Add(p.AxVLCPlugin21.volume.ToString)
                        p.btAudio.PerformClick()
                        visto.Add(p.AxVLCPlugin21.volume.ToString)
                        ' The designer hides the play/pause button.
                        p.btClose.Visible = True
                        ' The first press pauses and adds " (paused)" to the text, and the second
                        ' press plays again.
                        p.btClose.PerformClick()
                        visto.Add(p.AxVLCPlugin21.Text)
                        p.btClose.PerformClick()
                        p.btFullScrren.PerformClick()
                        visto.Add(p.AxVLCPlugin21.video.fullscreen.ToString)
                        p.bt_close.PerformClick()
                    End Sub)
                main.cmsListaCanali_Streaming.PerformClick()
                Const rai1Url = "Rai 1 - http://127.0.0.1:8001/1:0:1:D49:1388:13E:820000:0:0:0"
                Assert.Equal({rai1Url, "TG1", "90 90", "0", "90", rai1Url & " (paused)", "True"}, visto)
                Assert.Contains("HTTP GET /web/zap?sRef=1:0:1:D49:1388:13E:820000:0:0:0 ", s.Log())

                ' An event with an empty extended description still plays, with no msg022.
                Dim epg = Path.Combine(s.HttpRoot, "web", "epgservice_sRef_1_0_1_D49_1388_13E_820000_0_0_0")
                ' The change is made to the EPG file that the HTTP server returns for Rai 1, so
                ' the next playback reads the empty element.
                File.WriteAllText(epg, File.ReadAllText(epg).Replace("<e2eventdescriptionextended>News of the day.</e2eventdescriptionextended>", "<e2eventdescriptionextended/>"))
                visto.Clear()
                d.Messages(False).Answer(Of frmPlayerVideo)(
                    Sub(p)
                        visto.Add(p.AxVLCPlugin21.Text)
                        ' Posted: a msg022 opened in the player's Load brings this answer before the Load ends.
                        p.BeginInvoke(Sub() p.bt_close.PerformClick())
                    End Sub)
                ' Record.Exception keeps any exception from the click so the checks below still
                ' run, and null means none was raised.
                Dim errore = Record.Exception(Sub() main.cmsListaCanali_Streaming.PerformClick())
                Assert.Empty(d.Texts)
                Assert.Equal({rai1Url}, visto)
                Assert.Null(errore)

                ' The favourites menu plays the favourite's channel; an IPTV channel plays its own URL.
                Dim preferito = New With {.idchannel = 1, .NomeCanale = "Rai 1", .possat = "", .freq = "", .SID = &HD49, .idpreferiti = 1, .FavoriteType = 0,
                                         .typeCanale = 0, .Servicetype = 1, .HD = False, .criptato = False, .lock = False, .skip = False, .u4k = False}
                main.olvListaPreferiti.SetObjects({preferito})
                main.olvListaPreferiti.SelectedObject = preferito
                Dim iptv As New ListaCanali With {.id = 2, .NomeCanale = "Web TV", .IPTV = True, .url = "http://127.0.0.1:9/live.m3u8"}
                tb_ListaCanaliGenerali.Add(iptv)
                main.OlvListaCanali.SetObjects(tb_ListaCanaliGenerali)
                main.OlvListaCanali.SelectedObject = iptv
                visto.Clear()
                d.Answer(Of frmPlayerVideo)(
                    Sub(p)
                        visto.Add(p.AxVLCPlugin21.Text)
                        p.bt_close.PerformClick()
                    End Sub)
                ' The favourites menu runs first and the channels menu second, so the two entries
                ' are expected in that order.
                main.cmsListaPreferiti_Streaming.PerformClick()
                main.cmsListaCanali_Streaming.PerformClick()
                Assert.Equal({rai1Url, "Web TV - http://127.0.0.1:9/live.m3u8"}, visto)
            Finally
                ' This runs even when an assertion fails, so the HKLM registry is left as it was
                ' found.
                If Not microsoft Then
                    Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft")
                ElseIf Not presente Then
                    Registry.LocalMachine.DeleteSubKey(vlc)
                End If
            End Try
        End Using
    End Sub

End Class
