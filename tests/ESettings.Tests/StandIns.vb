Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32

''' <summary>
''' The receiver's stand-ins for a test, on 127.0.0.1 and free ports: pyftpdlib serving a copy of
''' data/receiver/ftp (Dir1 /etc/tuxbox/, Dir2 /etc/enigma2/; Neutrino /var/tuxbox/config/ and its
''' zapit/) as root/root, and stubs/Receiver (the Telnet shell that only records, and the web
''' interface serving a copy of data/receiver/http, or of the data folder given, in HttpRoot; also
''' usable as the HTTP proxy). Dispose stops them.
''' </summary>
Public Class StandIns
    Implements IDisposable

    Public ReadOnly FtpRoot As String = Path.Combine(Path.GetTempPath(), "esettings-ftp-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly LogFile As String = FtpRoot & ".log"
    Public ReadOnly HttpRoot As String = FtpRoot & ".http"
    Public ReadOnly PortFtp, PortTelnet, PortHttp As Integer
    Private ReadOnly errori As New Text.StringBuilder
    Private ReadOnly processi As New List(Of Process)
    Private proxySet As Boolean

    Public Shared ReadOnly Property DataDir As String
        Get
            Return Path.Combine(Path.GetDirectoryName(GetType(StandIns).Assembly.Location), "data")
        End Get
    End Property

    ''' <param name="http">The folder under DataDir that the HTTP side serves (a fresh copy).</param>
    Public Sub New(Optional http As String = "receiver/http")
        ' The program starts before any child process: under Mono a child that ends while the
        ' display is being opened makes opening it fail.
        Dim principale = Programma.Principale
        CopyTree(Path.Combine(DataDir, "receiver", "ftp"), FtpRoot)
        CopyTree(Path.Combine(DataDir, http), HttpRoot)
        File.WriteAllText(LogFile, "")
        ' A port found free can be taken before the stand-in binds it, which then ends: the
        ' stand-ins start again on other ports.
        For prova = 1 To 3
            PortFtp = FreePort()
            PortTelnet = FreePort()
            PortHttp = FreePort()
            Avvia("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p {PortFtp} -w -d {FtpRoot} -u root -P root")
            Avvia("mono", $"Receiver.exe {PortTelnet} {PortHttp} {HttpRoot} {LogFile}")
            If {PortFtp, PortTelnet, PortHttp}.All(AddressOf InAscolto) Then Return
            Ferma()
        Next
        Dispose()
        Throw New TimeoutException("stand-ins not listening: " & errori.ToString)
    End Sub

    ''' <summary>Points the registry profile at the stand-ins (codSettings: SettingType of the profile).</summary>
    Public Sub SetProfile(profile As String, codSettings As Integer)
        Dim k = Registry.CurrentUser.CreateSubKey("eSettings+\" & profile)
        k.SetValue("Indirizzo", "127.0.0.1")
        k.SetValue("PortaFTP", PortFtp)
        k.SetValue("PortaTelnet", PortTelnet)
        k.SetValue("portaHTTP", PortHttp)
        k.SetValue("User", "root")
        k.SetValue("Password", "root")
        k.SetValue("CodSettings", codSettings)
        k.SetValue("Settings", codSettings)
    End Sub

    ''' <summary>
    ''' Sets the program's HTTP proxy (Configura > Profili: Proxy, urlProxy, portProxy) to the
    ''' Receiver, which then plays the web sites from HttpRoot/&lt;host&gt;/; Dispose turns it off.
    ''' </summary>
    Public Sub SetProxy()
        Dim k = Registry.CurrentUser.CreateSubKey("eSettings+")
        k.SetValue("Proxy", True)
        k.SetValue("urlProxy", "127.0.0.1")
        k.SetValue("portProxy", PortHttp)
        proxySet = True
    End Sub

    ''' <summary>The lines the Telnet and HTTP stand-in has recorded.</summary>
    Public Function Log() As String
        Return File.ReadAllText(LogFile)
    End Function

    Public Shared Sub CopyTree(source As String, target As String)
        For Each d In Directory.GetDirectories(source, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(target & d.Substring(source.Length))
        Next
        Directory.CreateDirectory(target)
        For Each f In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            File.Copy(f, target & f.Substring(source.Length), True)
        Next
    End Sub

    Private Sub Avvia(programma As String, argomenti As String)
        Dim p As New Process With {.StartInfo = New ProcessStartInfo(programma, argomenti) With {.UseShellExecute = False, .RedirectStandardError = True}}
        AddHandler p.ErrorDataReceived, Sub(o, e)
                                            SyncLock errori
                                                errori.AppendLine(e.Data)
                                            End SyncLock
                                        End Sub
        p.Start()
        p.BeginErrorReadLine()
        processi.Add(p)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Private Function InAscolto(porta As Integer) As Boolean
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", porta)
                    Return True
                End Using
            Catch ex As SocketException
                If processi.Any(Function(p) p.HasExited) Then Return False
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return False
    End Function

    Private Sub Ferma()
        For Each p In processi
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        processi.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ferma()
        If proxySet Then Registry.CurrentUser.CreateSubKey("eSettings+").SetValue("Proxy", False)
        Directory.Delete(FtpRoot, True)
        Directory.Delete(HttpRoot, True)
        File.Delete(LogFile)
    End Sub
End Class
