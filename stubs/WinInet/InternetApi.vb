' Stand-in for the wininet.dll FTP functions that FTP_WinInet, ftp (Tipi.vb), frmEditorFTP_Download
' and frmEditorFTP_Upload called through Declare (Windows only; DllNotFoundException under Mono).
' Same names and argument lists, managed code: the FTP work is handed to FluentFTP.
' - Handles are Integers from a table: a session (InternetOpen), a connection (InternetConnect,
'   one FluentFTP client logged in at once, with its own current directory), a find enumeration,
'   the data of a LIST-type FtpCommand, an open remote file (FtpOpenFile). 0 means failure.
'   Closing a handle closes the handles opened from it first.
' - On failure the Win32 last error is set, so Err.LastDllError works as after a Declare:
'   12003 with the server's reply for InternetGetLastResponseInfo, 12029 cannot connect,
'   12007 name not resolved, 12002 timeout, 12030 connection lost, 18 no more files.
' - Proxy arguments are ignored: no FTP proxy exists where this runs; all connections are direct.
'   INTERNET_FLAG_EXISTING_CONNECT is not shared: each InternetConnect logs in anew.
' - InternetGetConnectedState answers True when any network interface is up, loopback included:
'   the receiver and its stand-ins may be on 127.0.0.1 on a machine with no other network, and
'   the callers use this only as an "is there a network at all" check before trying a host.
' - Symbolic links found by FtpFindFirstFile are reported as plain files (never recursed into).
' - ls options before a path in a LIST command are left out (pyftpdlib refuses them).
Imports System.ComponentModel
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports FluentFTP
Imports FluentFTP.Exceptions

Namespace Global.WinInet

    Public Module InternetApi

        Private Const GENERIC_WRITE As Integer = &H40000000
        Private Const FTP_TRANSFER_TYPE_ASCII As Integer = &H1
        Private Const INTERNET_FLAG_PASSIVE As Integer = &H8000000
        Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
        Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80

        ''' <summary>What a handle stands for; Parent is the handle it was opened from (0 for a session).</summary>
        Private Class Item
            Public Parent As Integer
        End Class

        Private Class Session
            Inherits Item
        End Class

        Private Class Connection
            Inherits Item
            Public Client As RawClient
        End Class

        Private Class Finder
            Inherits Item
            Public Items As New List(Of FtpListItem)
            Public Index As Integer
        End Class

        Private Class Transfer
            Inherits Item
            Public Owner As Connection
            Public Data As Stream
            Public FromServer As Boolean
        End Class

        ''' <summary>FluentFTP's client, opened up to read the data of any command (LIST -al ...) as it comes.</summary>
        Private Class RawClient
            Inherits FtpClient
            Public Sub New(ByVal host As String, ByVal user As String, ByVal pass As String, ByVal port As Integer)
                MyBase.New(host, user, pass, port)
            End Sub
            Public Function OpenCommandData(ByVal command As String) As Stream
                Return OpenDataStream(command, 0)
            End Function
        End Class

        Private ReadOnly table As New Dictionary(Of Integer, Item)
        Private nextHandle As Integer = &HCC0004
        <ThreadStatic> Private lastResponse As String
        Private ReadOnly setLastError As MethodInfo = GetType(Marshal).GetMethod("SetLastWin32Error", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)

        Private Function AddHandle(ByVal item As Item) As Integer
            SyncLock table
                nextHandle += 4
                table(nextHandle) = item
                Return nextHandle
            End SyncLock
        End Function

        Private Function GetHandle(Of T As Item)(ByVal h As Integer) As T
            Dim item As Item = Nothing
            SyncLock table
                table.TryGetValue(h, item)
            End SyncLock
            Return TryCast(item, T)
        End Function

        Private Function Conn(ByVal h As Integer) As Connection
            Dim c As Connection = GetHandle(Of Connection)(h)
            If c Is Nothing Then Throw New Win32Exception(6)
            Return c
        End Function

        Private Sub SetError(ByVal code As Integer)
            setLastError.Invoke(Nothing, New Object() {code})
        End Sub

        Private Function Succeed() As Boolean
            SetError(0)
            Return True
        End Function

        ''' <summary>Keeps the reply for InternetGetLastResponseInfo; one that is no success sets 12003.</summary>
        Private Function CheckReply(ByVal reply As FtpReply) As Boolean
            Keep(reply)
            If reply.Success Then Return Succeed()
            SetError(12003)
            Return False
        End Function

        Private Sub Keep(ByVal reply As FtpReply)
            lastResponse = reply.Code & " " & reply.Message & vbCrLf
        End Sub

        ''' <summary>Turns an exception into the wininet error code the callers know.</summary>
        Private Function Fail(ByVal ex As Exception) As Boolean
            Do While ex.InnerException IsNot Nothing AndAlso Not TypeOf ex Is FtpCommandException AndAlso Not TypeOf ex Is SocketException
                ex = ex.InnerException
            Loop
            lastResponse = ex.Message & vbCrLf
            Dim code As Integer = 12004
            If TypeOf ex Is FtpCommandException Then
                lastResponse = CType(ex, FtpCommandException).CompletionCode & " " & Regex.Replace(ex.Message, "^Code: *\d+ *Message: *", "") & vbCrLf
                code = 12003
            ElseIf TypeOf ex Is SocketException Then
                Select Case CType(ex, SocketException).SocketErrorCode
                    Case SocketError.HostNotFound, SocketError.NoData, SocketError.TryAgain
                        code = 12007
                    Case SocketError.TimedOut
                        code = 12002
                    Case SocketError.ConnectionRefused, SocketError.HostUnreachable, SocketError.NetworkUnreachable
                        code = 12029
                    Case SocketError.ConnectionReset
                        code = 12031
                    Case Else
                        code = 12030
                End Select
            ElseIf TypeOf ex Is Win32Exception Then
                code = CType(ex, Win32Exception).NativeErrorCode
            ElseIf TypeOf ex Is TimeoutException Then
                code = 12002
            ElseIf TypeOf ex Is FileNotFoundException Then
                code = 2
            ElseIf TypeOf ex Is DirectoryNotFoundException Then
                code = 3
            ElseIf TypeOf ex Is UnauthorizedAccessException Then
                code = 5
            ElseIf TypeOf ex Is IOException Then
                code = 12030
            End If
            SetError(code)
            Return False
        End Function

        Private Function Run(ByVal h As Integer, ByVal command As String) As Boolean
            Try
                Return CheckReply(Conn(h).Client.Execute(command))
            Catch ex As Exception
                Return Fail(ex)
            End Try
        End Function

        Private Function DataType(ByVal flags As Integer) As FtpDataType
            Return If((flags And 3) = FTP_TRANSFER_TYPE_ASCII, FtpDataType.ASCII, FtpDataType.Binary)
        End Function

        Public Function InternetOpen(ByVal sAgent As String, ByVal lAccessType As Integer, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Integer) As Integer
            SetError(0)
            Return AddHandle(New Session)
        End Function

        Public Function InternetConnect(ByVal hInternetSession As Integer, ByVal sServerName As String, ByVal nServerPort As Integer, ByVal sUserName As String, ByVal sPassword As String, ByVal lService As Integer, ByVal lFlags As Integer, ByVal lContext As Integer) As Integer
            If GetHandle(Of Session)(hInternetSession) Is Nothing Then
                SetError(6)
                Return 0
            End If
            Dim client As New RawClient(sServerName, If(String.IsNullOrEmpty(sUserName), "anonymous", sUserName), If(sPassword, ""), If(nServerPort = 0, 21, nServerPort))
            client.Config.DataConnectionType = If((lFlags And INTERNET_FLAG_PASSIVE) <> 0, FtpDataConnectionType.PASV, FtpDataConnectionType.PORT)
            ' The callers go up with "path/.." (CWD, LIST), which FluentFTP refuses unless allowed.
            client.Config.SanitizeTraversal = False
            Try
                client.Connect()
            Catch ex As Exception
                client.Dispose()
                Fail(ex)
                Return 0
            End Try
            SetError(0)
            Return AddHandle(New Connection With {.Parent = hInternetSession, .Client = client})
        End Function

        ''' <summary>Closes the handle and, first, every handle opened from it.</summary>
        Public Function InternetCloseHandle(ByVal hInet As Integer) As Boolean
            Dim item As Item = Nothing
            Dim children As List(Of Integer)
            SyncLock table
                If Not table.TryGetValue(hInet, item) Then
                    SetError(6)
                    Return False
                End If
                table.Remove(hInet)
                children = (From pair In table Where pair.Value.Parent = hInet Select pair.Key).ToList()
            End SyncLock
            For Each c As Integer In children
                InternetCloseHandle(c)
            Next
            Try
                If TypeOf item Is Connection Then
                    CType(item, Connection).Client.Dispose()
                ElseIf TypeOf item Is Transfer Then
                    Dim t As Transfer = CType(item, Transfer)
                    t.Data.Dispose()
                    If Not t.FromServer Then Return CheckReply(t.Owner.Client.GetReply())
                End If
            Catch ex As Exception
                Return Fail(ex)
            End Try
            Return Succeed()
        End Function

        Public Function InternetSetOption(ByVal hInternet As Integer, ByVal dwOption As Integer, ByVal lpBuffer As Integer, ByVal dwBufferLength As Integer) As Boolean
            Return Succeed()
        End Function

        Public Function InternetSetStatusCallback(ByVal hInternet As Integer, ByVal lpfnInternetCallback As [Delegate]) As Integer
            SetError(0)
            Return 0
        End Function

        Public Function InternetGetConnectedState(ByRef dwflags As Integer, ByVal dwreserved As Integer) As Integer
            ' Mono reports the loopback interface of Linux as Unknown (its operstate), not Up.
            Dim up = NetworkInterface.GetAllNetworkInterfaces().Where(Function(n) n.OperationalStatus = OperationalStatus.Up OrElse
                (n.NetworkInterfaceType = NetworkInterfaceType.Loopback AndAlso n.OperationalStatus = OperationalStatus.Unknown)).ToList()
            ' INTERNET_CONNECTION_LAN when another interface is up, INTERNET_CONNECTION_CONFIGURED for loopback only.
            dwflags = If(up.Any(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback), &H2, If(up.Count > 0, &H40, 0))
            SetError(0)
            Return If(up.Count > 0, 1, 0)
        End Function

        Public Function InternetGetLastResponseInfo(ByRef lpdwError As Integer, ByRef lpszBuffer As String, ByRef lpdwBufferLength As Integer) As Boolean
            Dim text As String = If(lastResponse, "")
            lpdwError = 0
            If text.Length >= lpdwBufferLength Then
                lpdwBufferLength = text.Length + 1
                SetError(122)
                Return False
            End If
            lpszBuffer = text
            lpdwBufferLength = text.Length
            Return Succeed()
        End Function

        Public Function FtpSetCurrentDirectory(ByVal hFtpSession As Integer, ByVal lpszDirectory As String) As Boolean
            Try
                Conn(hFtpSession).Client.SetWorkingDirectory(lpszDirectory)
                Return Succeed()
            Catch ex As Exception
                Return Fail(ex)
            End Try
        End Function

        Public Function FtpGetCurrentDirectory(ByVal hFtpSession As Integer, ByRef lpszCurrentDirectory As String, ByRef lpdwCurrentDirectory As Integer) As Integer
            Try
                ' Asked of the server: FluentFTP answers with the path last set, "/a/.." as it was given.
                Dim reply As FtpReply = Conn(hFtpSession).Client.Execute("PWD")
                If Not reply.Success Then Throw New FtpCommandException(reply)
                lpszCurrentDirectory = Regex.Match(reply.Message, """(.*)""").Groups(1).Value.Replace("""""", """")
                lpdwCurrentDirectory = lpszCurrentDirectory.Length
                Succeed()
                Return 1
            Catch ex As Exception
                Fail(ex)
                Return 0
            End Try
        End Function

        Public Function FtpCreateDirectory(ByVal hFtpSession As Integer, ByVal lpszDirectory As String) As Boolean
            Return Run(hFtpSession, "MKD " & lpszDirectory)
        End Function

        Public Function FtpRemoveDirectory(ByVal hFtpSession As Integer, ByVal lpszDirectory As String) As Boolean
            Return Run(hFtpSession, "RMD " & lpszDirectory)
        End Function

        Public Function FtpDeleteFile(ByVal hFtpSession As Integer, ByVal lpszFileName As String) As Boolean
            Return Run(hFtpSession, "DELE " & lpszFileName)
        End Function

        Public Function FtpRenameFile(ByVal hFtpSession As Integer, ByVal lpszExisting As String, ByVal lpszNew As String) As Boolean
            Return Run(hFtpSession, "RNFR " & lpszExisting) AndAlso Run(hFtpSession, "RNTO " & lpszNew)
        End Function

        ''' <summary>A failed download leaves no new local file behind.</summary>
        Public Function FtpGetFile(ByVal hConnect As Integer, ByVal lpszRemoteFile As String, ByVal lpszNewFile As String, ByVal fFailIfExists As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal dwFlags As Integer, ByRef dwContext As Integer) As Boolean
            Dim existed As Boolean = File.Exists(lpszNewFile)
            If existed And fFailIfExists <> 0 Then
                SetError(80)
                Return False
            End If
            Try
                Dim client As FtpClient = Conn(hConnect).Client
                client.Config.DownloadDataType = DataType(dwFlags)
                If client.DownloadFile(lpszNewFile, lpszRemoteFile, FtpLocalExists.Overwrite) = FtpStatus.Success Then Return Succeed()
                If Not existed AndAlso File.Exists(lpszNewFile) Then File.Delete(lpszNewFile)
                CheckReply(client.LastReply)
                SetError(12003)
                Return False
            Catch ex As Exception
                If Not existed AndAlso File.Exists(lpszNewFile) Then File.Delete(lpszNewFile)
                Return Fail(ex)
            End Try
        End Function

        Public Function FtpPutFile(ByVal hConnect As Integer, ByVal lpszLocalFile As String, ByVal lpszNewRemoteFile As String, ByVal dwFlags As Integer, ByVal dwContext As Integer) As Boolean
            Try
                Dim client As FtpClient = Conn(hConnect).Client
                client.Config.UploadDataType = DataType(dwFlags)
                If client.UploadFile(lpszLocalFile, lpszNewRemoteFile, FtpRemoteExists.NoCheck) = FtpStatus.Success Then Return Succeed()
                CheckReply(client.LastReply)
                SetError(12003)
                Return False
            Catch ex As Exception
                Return Fail(ex)
            End Try
        End Function

        ''' <summary>
        ''' Runs a raw command. For a command that sends data (fExpectResponse, e.g. LIST) the data
        ''' connection is opened and phFtpCommand gets a handle that InternetReadFile reads the
        ''' server's bytes from, as they come; closing it (or the connection) ends the transfer.
        ''' </summary>
        Public Function FtpCommand(ByVal hConnect As Integer, ByVal fExpectResponse As Boolean, ByVal dwFlags As Integer, ByVal lpszCommand As String, ByRef dwContext As Integer, ByRef phFtpCommand As Integer) As Boolean
            If Not fExpectResponse Then Return Run(hConnect, lpszCommand)
            Try
                Dim owner As Connection = Conn(hConnect)
                ' pyftpdlib, the receiver's stand-in, answers 550 to ls options before a path
                ' ("LIST -al /etc"), which receivers take; so the options are left out there.
                Dim data As Stream = owner.Client.OpenCommandData(Regex.Replace(lpszCommand, "^(LIST|NLST) +-[a-zA-Z]+ +(?=\S)", "$1 "))
                phFtpCommand = AddHandle(New Transfer With {.Parent = hConnect, .Owner = owner, .Data = data, .FromServer = True})
                Keep(owner.Client.LastReply)
                Return Succeed()
            Catch ex As Exception
                Return Fail(ex)
            End Try
        End Function

        Public Function FtpOpenFile(ByVal hFtpSession As Integer, ByVal sBuff As String, ByVal Access As Integer, ByVal Flags As Integer, ByVal Context As Integer) As Integer
            Try
                Dim owner As Connection = Conn(hFtpSession)
                Dim writing As Boolean = (Access And GENERIC_WRITE) <> 0
                Dim data As Stream = If(writing, owner.Client.OpenWrite(sBuff, DataType(Flags), False), owner.Client.OpenRead(sBuff, DataType(Flags), 0, False))
                Keep(owner.Client.LastReply)
                SetError(0)
                Return AddHandle(New Transfer With {.Parent = hFtpSession, .Owner = owner, .Data = data, .FromServer = Not writing})
            Catch ex As Exception
                Fail(ex)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Fills the caller's buffer from sBuffer on (the element passed ByRef, as with a Declare)
        ''' until lNumBytesToRead bytes or the end of the data; 0 bytes read means the end.
        ''' </summary>
        Public Function InternetReadFile(ByVal hFile As Integer, ByRef sBuffer As Byte, ByVal lNumBytesToRead As Integer, ByRef dwNumberOfBytesRead As Integer) As Integer
            Dim t As Transfer = GetHandle(Of Transfer)(hFile)
            dwNumberOfBytesRead = 0
            If t Is Nothing OrElse Not t.FromServer Then
                SetError(6)
                Return 0
            End If
            Try
                Dim chunk(Math.Max(lNumBytesToRead, 1) - 1) As Byte
                Dim total As Integer = 0
                Do While total < lNumBytesToRead
                    Dim n As Integer = t.Data.Read(chunk, total, lNumBytesToRead - total)
                    If n <= 0 Then Exit Do
                    total += n
                Loop
                If total > 0 Then Unsafe.CopyBlockUnaligned(sBuffer, chunk(0), CUInt(total))
                dwNumberOfBytesRead = total
                Succeed()
                Return 1
            Catch ex As Exception
                Fail(ex)
                Return 0
            End Try
        End Function

        ''' <summary>Sends lNumBytesToWrite bytes of the caller's buffer from sBuffer on.</summary>
        Public Function InternetWriteFile(ByVal hFile As Integer, ByRef sBuffer As Byte, ByVal lNumBytesToWrite As Integer, ByRef dwNumberOfBytesWritten As Integer) As Integer
            Dim t As Transfer = GetHandle(Of Transfer)(hFile)
            dwNumberOfBytesWritten = 0
            If t Is Nothing OrElse t.FromServer Then
                SetError(6)
                Return 0
            End If
            Try
                If lNumBytesToWrite > 0 Then
                    Dim chunk(lNumBytesToWrite - 1) As Byte
                    Unsafe.CopyBlockUnaligned(chunk(0), sBuffer, CUInt(lNumBytesToWrite))
                    t.Data.Write(chunk, 0, lNumBytesToWrite)
                End If
                dwNumberOfBytesWritten = lNumBytesToWrite
                Succeed()
                Return 1
            Catch ex As Exception
                Fail(ex)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Lists the folder part of lpszSearchFile (the current directory when it has none) and
        ''' keeps the names matching its last part ("*" and "?" wildcards, "*.*" is everything).
        ''' The first entry goes into lpFindFileData, the caller's own WIN32_FIND_DATA structure:
        ''' its fields are filled by name. No entry gives 0 with error 18 (no more files).
        ''' </summary>
        Public Function FtpFindFirstFile(Of T)(ByVal hFtpSession As Integer, ByVal lpszSearchFile As String, ByRef lpFindFileData As T, ByVal dwFlags As Integer, ByVal dwContext As Integer) As Integer
            Try
                Dim client As FtpClient = Conn(hFtpSession).Client
                Dim search As String = If(lpszSearchFile, "")
                Dim folder As String = If(search.Contains("/"), search.Substring(0, search.LastIndexOf("/"c) + 1), "")
                Dim mask As String = search.Substring(folder.Length)
                If mask = "" Or mask = "*.*" Then mask = "*"
                Dim pattern As New Regex("^" & Regex.Escape(mask).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase)
                Dim find As New Finder With {.Parent = hFtpSession, .Index = 1}
                find.Items.AddRange(client.GetListing(If(folder = "", client.GetWorkingDirectory(), folder), FtpListOption.ForceList).Where(Function(i) pattern.IsMatch(i.Name)))
                If find.Items.Count = 0 Then
                    SetError(18)
                    Return 0
                End If
                FillFindData(lpFindFileData, find.Items(0))
                SetError(0)
                Return AddHandle(find)
            Catch ex As Exception
                Fail(ex)
                Return 0
            End Try
        End Function

        Public Function InternetFindNextFile(Of T)(ByVal hFind As Integer, ByRef findFileData As T) As Boolean
            Dim find As Finder = GetHandle(Of Finder)(hFind)
            If find Is Nothing Then
                SetError(6)
                Return False
            End If
            If find.Index >= find.Items.Count Then
                SetError(18)
                Return False
            End If
            FillFindData(findFileData, find.Items(find.Index))
            find.Index += 1
            Return Succeed()
        End Function

        ''' <summary>
        ''' The structure is held as ValueType, not Object: Visual Basic copies a boxed structure
        ''' held in an Object whenever it is passed on, and the fields would be set on the copy.
        ''' </summary>
        Private Sub FillFindData(Of T)(ByRef data As T, ByVal item As FtpListItem)
            Dim box As ValueType = DirectCast(CObj(data), ValueType)
            Dim size As Long = If(item.Type = FtpObjectType.Directory, 0, Math.Max(item.Size, 0))
            SetField(box, "dwFileAttributes", If(item.Type = FtpObjectType.Directory, FILE_ATTRIBUTE_DIRECTORY, FILE_ATTRIBUTE_NORMAL))
            SetField(box, "nFileSizeHigh", CInt(size >> 32))
            SetField(box, "nFileSizeLow", LowPart(size))
            SetField(box, "cFileName", item.Name)
            SetField(box, "cAlternate", "")
            Dim time As Long = If(item.Modified = DateTime.MinValue, 0, item.Modified.ToFileTime())
            Dim field As FieldInfo = box.GetType().GetField("ftLastWriteTime")
            Dim ft As ValueType = DirectCast(Activator.CreateInstance(field.FieldType), ValueType)
            SetField(ft, "dwLowDateTime", LowPart(time))
            SetField(ft, "dwHighDateTime", CInt(time >> 32))
            field.SetValue(box, ft)
            data = DirectCast(CObj(box), T)
        End Sub

        ''' <summary>The low 32 bits as the signed Integer a DWORD field holds.</summary>
        Private Function LowPart(ByVal value As Long) As Integer
            Return BitConverter.ToInt32(BitConverter.GetBytes(value), 0)
        End Function

        Private Sub SetField(ByVal box As ValueType, ByVal name As String, ByVal value As Object)
            box.GetType().GetField(name).SetValue(box, value)
        End Sub

    End Module

End Namespace
