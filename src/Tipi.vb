' Holds two plain record classes for channel and favourite entries, an FTP client built on WinINet
' handles, and two small helpers. The ftp class keeps a session handle and a connection handle in
' public fields. OpenFTP has to run first: it fills both handles and stores the connection
' settings that GetDirectoryFtp later reuses to reconnect. Read, write, delete, directory-change
' and listing calls all go through the connection handle. Failures are not thrown to the caller;
' methods return False, an empty string or Nothing and leave a message in Errore.
Option Strict Off
Option Explicit On

Imports System
Imports System.Net
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Net.Sockets

''' <summary>
''' A flat record with no behaviour: every numeric property starts at 0 and every string at an empty
''' string.
''' </summary>
Public Class Spark_Ch
    Public Property sat_key As Integer = 0
    Public Property tp_key As Integer = 0
    Public Property service_key As Integer = 0
    Public Property service_type As Integer = 0
    Public Property tuner_type_idex As Integer = 0
    Public Property sat_type As String = ""
    Public Property service_id As Integer = 0
    Public Property pmt_pid As UInt32 = 0
    Public Property video_pid As UInt32 = 0
    Public Property audio_pid As UInt32 = 0
    Public Property pcr_pid As UInt32 = 0
    Public Property block As Byte = 0
    Public Property bskip As Byte = 0
    Public Property audio_lang As String = ""
    Public Property audio_type As String = ""
    Public Property video_type As String = ""
    Public Property provider As String = ""
    Public Property encrypt As String = ""
    Public Property hd As Byte = 0
    Public Property name As String = ""
End Class
''' <summary>
''' Shares name, block, service_key and service_type with Spark_Ch, with the same types and zero or
''' empty defaults.
''' </summary>
Public Class Spark_Fav
    Public Property name As String = ""
    Public Property block As Byte = 0
    Public Property service_key As Integer = 0
    Public Property service_type As Integer = 0
End Class

''' <summary>
''' State lives in INet and INetConn plus the private settings that OpenFTP records, so one instance
''' represents one FTP session at a time.
''' </summary>
Public Class ftp
#Region "Value decodeFTP()"
    Const FTP_TRANSFER_TYPE_UNKNOWN = &H0
    Const FTP_TRANSFER_TYPE_ASCII = &H1
    Const FTP_TRANSFER_TYPE_BINARY = &H2
    Const MAX_PATH = 260
    Const INTERNET_DEFAULT_FTP_PORT = 21 'Default FTP Port '
    Const INTERNET_FLAG_PASSIVE = &H8000000 'Used for passive FTP connections '
    Const INTERNET_SERVICE_FTP = 1 'FTP service '
    Const INTERNET_OPEN_TYPE_PRECONFIG = 0 ' standard config '
    Const INTERNET_OPEN_TYPE_DIRECT = 1 ' direct to net '
    Const INTERNET_OPEN_TYPE_PROXY = 3 ' via named proxy '
    Const INTERNET_OPEN_TYPE_PRECONFIG_WITH_NO_AUTOPROXY = 4 '  prevent using java/script/INS '



    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure


    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' Fixed-size inline character buffers keep this structure's layout matching the record
        ''' that the native find functions fill in.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)>
        <VBFixedString(MAX_PATH)>
        Dim cFileName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)>
        <VBFixedString(14)>
        Dim cAlternate As String
    End Structure

    Const PassiveConnection As Boolean = True



    ''' <summary>
    ''' Only failure paths assign this, so after a successful call it still holds the message from
    ''' the previous failure.
    ''' </summary>
    Public Property Errore() As String
        Get
            Return _errore
        End Get
        Set(ByVal Value As String)
            _errore = Value
        End Set
    End Property
    Private Property IP() As String
        Get
            Return _IP
        End Get
        Set(ByVal Value As String)
            _IP = Value
        End Set
    End Property
    Private Property port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal Value As Integer)
            _port = Value
        End Set
    End Property
    Private Property user() As String
        Get
            Return _user
        End Get
        Set(ByVal Value As String)
            _user = Value
        End Set
    End Property
    Private Property password() As String
        Get
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property
    Private Property passive() As Boolean
        Get
            Return _passive
        End Get
        Set(ByVal Value As Boolean)
            _passive = Value
        End Set
    End Property
    Private Property proxyUrl() As String
        Get
            Return _proxyUrl
        End Get
        Set(ByVal Value As String)
            _proxyUrl = Value
        End Set
    End Property
    Private Property UserProxy() As String
        Get
            Return _UserProxy
        End Get
        Set(ByVal Value As String)
            _UserProxy = Value
        End Set
    End Property
    Private Property PasswordProxy() As String
        Get
            Return _PasswordProxy
        End Get
        Set(ByVal Value As String)
            _PasswordProxy = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing, unlike the other backing fields, which start empty or at zero.
    ''' </summary>
    Dim _errore As String
    Dim _IP As String = String.Empty
    Dim _port As Integer = 0
    Dim _user As String = String.Empty
    Dim _password As String = String.Empty
    Dim _passive As Boolean = True
    Dim _proxyUrl As String = String.Empty
    Dim _UserProxy As String = String.Empty
    Dim _PasswordProxy As String = String.Empty
#End Region
    ''' <summary>
    ''' INet is the session handle and INetConn the FTP connection handle; an INetConn of 0 is
    ''' treated as no connection.
    ''' </summary>
    Public INet As Integer
    Public INetConn As Integer

#Region "Metodi Public"
    ''' <summary>
    ''' Stores every argument before connecting, so GetDirectoryFtp can later rebuild the same
    ''' connection without being given them again.
    ''' </summary>
    Public Function OpenFTP(ByVal w_IP As String, ByVal w_user As String, ByVal w_password As String, ByVal w_port As Integer, ByVal w_passive As Boolean, ByVal w_proxyUrl As String, ByVal w_UserProxy As String, ByVal w_PasswordProxy As String) As Boolean
        Try
            IP = w_IP
            port = w_port
            user = w_user
            password = w_password
            passive = w_passive
            proxyUrl = w_proxyUrl
            UserProxy = w_UserProxy
            PasswordProxy = w_PasswordProxy

            ' VB compares Nothing with "" as equal, so an absent proxy and an empty one both take
            ' the preconfigured path; otherwise the proxy user and password are joined with a
            ' comma, e.g. "u,p".
            If proxyUrl Is Nothing Or proxyUrl = "" Then
                INet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_PRECONFIG, vbNullString, vbNullString, 0)
            Else
                INet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_PROXY, proxyUrl, UserProxy & "," & PasswordProxy, 0)
            End If

            ' The passive argument picks between the passive flag and 0; only the connection
            ' handle is tested, so a failed session open shows up here as "no connection".
            INetConn = InternetConnect(INet, IP, port, user, password, INTERNET_SERVICE_FTP, If(passive, INTERNET_FLAG_PASSIVE, 0), 0)
            If INetConn = 0 Then
                Errore = "no connection"
                Return False
            End If

        Catch ex As Exception
            ' Err.Description carries the message of the exception caught just above.
            Errore = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Closes the connection before the session that owns it; returns True whatever the close calls
    ''' report.
    ''' </summary>
    Public Function CloseFTP() As Boolean
        Call InternetCloseHandle(INetConn)
        Call InternetCloseHandle(INet)
        Return True
    End Function
    ''' <summary>
    ''' The flags the call writes into i are copied to l but never returned; only a nonzero return
    ''' value decides the result.
    ''' </summary>
    Public Function ConnessioneInternet() As Boolean
        Dim l As New Long()
        Dim i As Int32 = l
        Dim lRet As Integer = InternetGetConnectedState(i, 0)
        l = i
        Return lRet <> 0
    End Function
    ''' <summary>
    ''' Downloads fileServer to the local path fileClient over the connection OpenFTP opened.
    ''' </summary>
    Public Function ReadFTP(ByVal fileServer As String, ByVal fileClient As String) As Boolean
        Try
            If Not FtpGetFile(INetConn, fileServer, fileClient, &HFFFFFFFF, &H20, 0, 0) Then
                ' Turns the last Win32 error code into readable text through Win32Exception.
                Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
                Errore = errString
                Return False
            End If

        Catch ex As Exception
            Errore = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The argument order is the reverse of ReadFTP: local path first, then the server path.
    ''' </summary>
    Public Function WriteFTP(ByVal fileClient As String, ByVal fileServer As String) As Boolean
        Try
            If Not FtpPutFile(INetConn, fileClient, fileServer, FTP_TRANSFER_TYPE_UNKNOWN, 0) Then
                Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
                Errore = errString
                Return False
            End If
        Catch
            Errore = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The path given is deleted on the server through the current connection.
    ''' </summary>
    Public Function DeleteFTP(ByVal fileClient As String) As Boolean
        Try
            If Not FtpDeleteFile(INetConn, fileClient) Then
                Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
                Errore = errString
                Return False
            End If
        Catch
            Errore = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' An empty name returns True with no server call, so callers cannot tell it apart from a
    ''' successful change.
    ''' </summary>
    Public Function ChangeDiretoryFTP(ByVal sDirname As String) As Boolean
        Try
            If sDirname <> "" Then
                If Not FtpSetCurrentDirectory(INetConn, sDirname) Then
                    Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
                    Errore = errString
                    Return False
                End If
                Return True
            End If
        Catch
            Errore = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns every name the filter matches in dir, or Nothing on failure; names already collected
    ''' are dropped when a later step fails.
    ''' </summary>
    Public Function GetDirectoryFtp(ByVal dir As String, ByVal filtro As String) As List(Of String)
        Const MAX_PATH As Integer = 260
        Dim hFind As Integer
        Dim FindFileData As WIN32_FIND_DATA
        Dim tempList As New List(Of String)
        Dim finished As Boolean
        ' Both handles are closed and reopened from the stored settings, so the listing runs on a
        ' fresh connection; without an earlier OpenFTP those settings are empty and the connect
        ' fails.
        InternetCloseHandle(INetConn)
        InternetCloseHandle(INet)
        If proxyUrl Is Nothing Or proxyUrl = "" Then
            INet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_PRECONFIG, vbNullString, vbNullString, 0)
        Else
            INet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_PROXY, proxyUrl, UserProxy & "," & PasswordProxy, 0)
        End If

        INetConn = InternetConnect(INet, IP, port, user, password, INTERNET_SERVICE_FTP, If(passive, INTERNET_FLAG_PASSIVE, 0), 0)

        ' The result is ignored, so if the change fails the listing runs in whatever directory the
        ' new connection starts in.
        Call ChangeDiretoryFTP(dir)

        ' The name buffer is reset to null characters before each find call.
        FindFileData.cFileName = New String(ControlChars.NullChar, MAX_PATH)
        hFind = FtpFindFirstFile(INetConn, filtro, FindFileData, 0, 0)

        If hFind = 0 Then
            Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
            Errore = errString
            Return Nothing
        End If
        ' The first match comes from the find-first call, so the list holds that name before the
        ' loop adds the rest.
        tempList.Add(FindFileData.cFileName)
        finished = False

        Do While Not finished
            FindFileData.cFileName = New String(ControlChars.NullChar, MAX_PATH)

            If InternetFindNextFile(hFind, FindFileData) = False Then
                ' Error 18 from the find-next call is treated as the normal end of the listing;
                ' any other error ends with Nothing.
                If Err.LastDllError = 18 Then
                    finished = True
                Else
                    Dim errString As String = (New Win32Exception(Marshal.GetLastWin32Error())).Message
                    Errore = errString
                    Return Nothing
                End If
            Else
                tempList.Add(FindFileData.cFileName)

            End If
        Loop
        Return tempList
    End Function
    ''' <summary>
    ''' Downloads the remote file to the fixed local path c:/ftpTemp/versione, returns its whole
    ''' text and removes the local copy; returns "" when the download fails. That local folder must
    ''' already exist.
    ''' </summary>
    Public Function version(ByVal file As String) As String
        ' A leftover copy is removed first so the download writes a fresh file.
        If System.IO.File.Exists("c:/ftpTemp/versione") Then
            System.IO.File.Delete("c:/ftpTemp/versione")
        End If
        If ReadFTP(file, "c:/ftpTemp/versione") = True Then
            Dim MyRead As New StreamReader("c:/ftpTemp/versione")
            Dim variante = MyRead.ReadToEnd
            MyRead.Close()
            System.IO.File.Delete("c:/ftpTemp/versione")
            Return variante
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' True when ChangeDiretoryFTP succeeds, which includes an empty dir because no server call is
    ''' made.
    ''' </summary>
    Public Function isSystemOK(ByVal dir As String) As Boolean
        If Not ChangeDiretoryFTP(dir) Then
            Return False
        End If
        Return True
    End Function
#End Region

End Class
Public Class PingTest

    Public Function IsAddressValid(ByVal addrString As String) As Boolean
        Dim address As IPAddress
        If (addrString = "0.0.0.0") Then
            Return False
        End If
        Return IPAddress.TryParse(addrString, address)
    End Function
End Class
Public Class TipoFramework
    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Public Function OkFramework() As Boolean
        Return True
    End Function
End Class
