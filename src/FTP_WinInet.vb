' Drives an FTP session through the WinInet API. FTPOpen resolves the host and opens a root handle
' (hInternet) and a main session handle (hConnect), and it must run before any other method. The
' folder, file, rename and recursive-walk methods all share hConnect and its current folder.
' Listing, raw commands and keep-alive open a second session handle (hconnectFind) when they need
' it, drain any data channel with InternetReadFile, and close it before returning. Failures are
' turned into text by GetECode and reported through the ftpStatusChanged event instead of being
' thrown.
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Public Class FTP_WinInet

#Region "VariabiliDichiarazioni"

#Region "Costanti"
    ''' <summary>
    ''' Largest unsigned 32-bit value. MAXDWORD + 1 = 4294967296 is the weight of the high size half
    ''' when the recursive walkers rebuild 64-bit file sizes.
    ''' </summary>
    Private Const MAXDWORD As Double = 4294967295
    Private Const MAX_PATH As Integer = 260
    Private Const BUFFERSIZE As Integer = 8192
    Private Const INTERNET_FLAG_RELOAD As Integer = &H80000000
    Private Const NO_ERROR As Integer = 0
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
    Private Const FILE_ATTRIBUTE_COMPRESSED As Integer = &H800
    Private Const FILE_ATTRIBUTE_OFFLINE As Integer = &H1000
    Private Const FTP_TRANSFER_TYPE_UNKNOWN As Integer = &H0
    Private Const FTP_TRANSFER_TYPE_ASCII As Integer = &H1
    Private Const FTP_TRANSFER_TYPE_BINARY As Integer = &H2
    Private Const FORMAT_MESSAGE_FROM_HMODULE As Integer = &H800
    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const ERROR_NO_MORE_FILES As Integer = 18
    Private Const INTERNET_AUTODIAL_FORCE_ONLINE As Integer = 1
    Private Const INTERNET_INVALID_PORT_NUMBER As Integer = 0
    Private Const INTERNET_DEFAULT_FTP_PORT As Integer = 21
    Private Const INTERNET_SERVICE_FTP As Integer = 1
    Private Const INTERNET_FLAG_PASSIVE As Integer = &H8000000
    Private Const INTERNET_FLAG_ASYNC As Integer = &H10000000
    Private Const INTERNET_FLAG_NO_CACHE_WRITE As Integer = &H4000000
    Private Const INTERNET_FLAG_EXISTING_CONNECT As Integer = &H20000000
    Private Const INTERNET_STATUS_RESOLVING_NAME As Integer = 10
    Private Const INTERNET_STATUS_NAME_RESOLVED As Integer = 11
    Private Const INTERNET_STATUS_CONNECTING_TO_SERVER As Integer = 20
    Private Const INTERNET_STATUS_CONNECTED_TO_SERVER As Integer = 21
    Private Const INTERNET_STATUS_SENDING_REQUEST As Integer = 30
    Private Const INTERNET_STATUS_REQUEST_SENT As Integer = 31
    Private Const INTERNET_STATUS_RECEIVING_RESPONSE As Integer = 40
    Private Const INTERNET_STATUS_RESPONSE_RECEIVED As Integer = 41
    Private Const INTERNET_STATUS_CTL_RESPONSE_RECEIVED As Integer = 42
    Private Const INTERNET_STATUS_PREFETCH As Integer = 43
    Private Const INTERNET_STATUS_CLOSING_CONNECTION As Integer = 50
    Private Const INTERNET_STATUS_CONNECTION_CLOSED As Integer = 51
    Private Const INTERNET_STATUS_HANDLE_CREATED As Integer = 60
    Private Const INTERNET_STATUS_HANDLE_CLOSING As Integer = 70
    Private Const INTERNET_STATUS_DETECTING_PROXY As Integer = 80
    Private Const INTERNET_STATUS_REQUEST_COMPLETE As Integer = 100
    Private Const INTERNET_STATUS_REDIRECT As Integer = 110
    Private Const INTERNET_STATUS_INTERMEDIATE_RESPONSE As Integer = 120
    Private Const INTERNET_STATUS_USER_INPUT_REQUIRED As Integer = 140
    Private Const INTERNET_STATUS_STATE_CHANGE As Integer = 200
    Private Const INTERNET_STATE_CONNECTED As Integer = 1
    Private Const INTERNET_STATE_DISCONNECTED As Integer = 2
    Private Const INTERNET_STATE_DISCONNECTED_BY_USER As Integer = 16
    Private Const INTERNET_STATE_IDLE As Integer = 256
    Private Const INTERNET_STATE_BUSY As Integer = 512
    Private Const INTERNET_OPTION_CONNECT_TIMEOUT As Integer = 2
    Private Const INTERNET_OPTION_RECEIVE_TIMEOUT As Integer = 6
    Private Const INTERNET_OPTION_SEND_TIMEOUT As Integer = 5
#End Region

#Region "parametriFuncConnessione"

#Region "Open"




    Private Const INTERNET_OPEN_TYPE_PRECONFIG = 0                                       ' use registry configuration
    Private Const INTERNET_OPEN_TYPE_DIRECT = 1                                          ' direct to net
    Private Const INTERNET_OPEN_TYPE_PROXY = 3                                           ' via named proxy
    Private Const INTERNET_OPEN_TYPE_PRECONFIG_WITH_NO_AUTOPROXY = 4                     ' prevent using java/script/INS


    Private Const INTERNET_INVALID_STATUS_CALLBACK As Integer = (-1)

#End Region
#Region "InternetConnect"


#End Region

#End Region

#Region "validParamFunc"
    'ftpUploadString

    'ftpFileGet
    'Validi
    'FTP_TRANSFER_TYPE_BINARY 
#End Region





#Region "varPubliche"

    Public dwCurrentFileSize As Double
    Public pub_BytesSent As Double
    Public tot_pub_BytesSent As Double
    Public pub_BytesRecieved As Double
    Public tot_pub_BytesRecieved As Double
    Public startTime As Date
    Public startTimeOld As Date
    Public duration As Long

    ''' <summary>
    ''' Set by ftpRicercaRicorsiva to the remote folder it is scanning, so another thread can show
    ''' how far the search has got.
    ''' </summary>
    Public wremoteFile As String

    Public wlocalFile As String
    ''' <summary>
    ''' Cancel flag for ftpRicercaRicorsiva. It is checked after each entry and after each
    ''' subfolder, and when it is True the search closes its find handle and unwinds.
    ''' </summary>
    Public wbreak As Boolean
    Public sizeFile As Long
    Public TimeLeft, TimeElapsed, byteTrasferiti, velocita As Long

#End Region
    '-----------------------------------------------------------------------------------
    Public IP As String = ""
    Public port As Integer = 21
    Public user As String = ""
    Public password As String = ""
    Public passive As Boolean = True
    Public urlProxy As String = ""
    Public userProxy As String = ""
    Public passwordProxy As String = ""

    ''' <summary>
    ''' Root WinInet handle from InternetOpen. FTPClose closes it after hConnect, so the child
    ''' handle is always released before its parent.
    ''' </summary>
    Public hInternet As Integer
    ''' <summary>
    ''' Main FTP session handle, opened by FTPOpen. Its current folder is changed by
    ''' FTPListDirectory and by the recursive walkers, so relative names given to the delete, rename
    ''' and create methods depend on the last folder visited.
    ''' </summary>
    Public hConnect As Integer

    Public hCallback As Integer
    ''' <summary>
    ''' Secondary session handle. It is opened on demand with the saved connection settings, used
    ''' for one command and its data, then closed and reset to Nothing so the next call opens a
    ''' fresh one.
    ''' </summary>
    Public hconnectFind As Integer
    Public hInternetFind As Integer
    ''' <summary>
    ''' Find handle shared by both recursive walkers. It is reassigned at each recursion level,
    ''' which is why each level finishes enumerating and closes it before descending.
    ''' </summary>
    Public hfind As Integer

    ''' <summary>
    ''' Carries every status and error message as text. Methods report failure here and return
    ''' False, "" or Nothing instead of raising exceptions.
    ''' </summary>
    Public Event ftpStatusChanged(ByVal newStatus As String)
    Public Event ftpProgressBar(ByVal sizeFile As Long, ByVal TimeLeft As Integer, ByVal TimeElapsed As Integer, ByVal byteTrasferiti As Long, ByVal velocita As Long, ByVal fileName As String, ByVal target As String)
#End Region
    Private CurrentState As FTP_STATES
    Private Enum FTP_STATES
        FTP_WAIT
        FTP_ENUM
        FTP_DOWNLOAD
        FTP_DOWNLOADING
        FTP_UPLOAD
        FTP_UPLOADING
        FTP_CREATINGDIR
        FTP_CREATEDIR
        FTP_REMOVINGDIR
        FTP_REMOVEDIR
        FTP_DELETINGFILE
        FTP_DELETEFILE
        FTP_RENAMINGFILE
        FTP_RENAMEFILE
        FTP_ENUMFILES
    End Enum


#Region "Funzioni WinInet"

#Region "Connection"


#End Region

#Region "CallBack"
    ''' <summary>
    ''' Mirrors the WinInet result record of an asynchronous request: a result value and an error
    ''' code.
    ''' </summary>
    Public Structure INTERNET_ASYNC_RESULT
        Dim dwResult As Int32
        Dim dwError As Int32
    End Structure
    ''' <summary>
    ''' Field layout of the arguments passed to a WinInet status callback, with the status
    ''' information kept as a raw 32-bit value.
    ''' </summary>
    Public Structure INTERNET_STATUS_CALLBACK
        Dim hInternet As Int32
        Dim dwContext As IntPtr
        Dim dwInternetStatus As Int32
        Dim lpvStatusInformation As Int32
        Dim dwStatusInformationLength As Int32
    End Structure
    ''' <summary>
    ''' Signature a WinInet status callback must have to be registered through
    ''' InternetSetStatusCallback.
    ''' </summary>
    Public Delegate Function MYCallbackDelegate(ByVal hOpen As Integer, ByVal dwContext As Integer, ByVal dwInternetStatus As Integer, ByVal lpdwStatusInformation As IntPtr, ByVal dwStatusInformationLength As Integer) As Integer
#End Region

#Region "Directory"

#Region "FtpListDirectory"



#End Region


#Region "ApriChiudiDir"
#End Region
#End Region




#Region "File"


#End Region

#Region "ErrorHandling"
#End Region

#Region "Connessione"

#End Region
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)
    Private Declare Sub MoveMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)



    Private Declare Function FileTimeToLocalFileTime Lib "kernel32" (ByRef lpFileTime As FILETIME, ByRef lpLocalFileTime As FILETIME) As Integer
    Private Declare Function StrFormatByteSizeW Lib "shlwapi.dll " (ByVal qdwLow As Integer, ByVal qdwHigh As Integer, ByVal pwszBuf As IntPtr, ByVal cchBuf As Integer) As Integer
    ''' <summary>
    ''' Managed copy of the Win32 find record filled by FtpFindFirstFile and InternetFindNextFile.
    ''' Field order and sizes must match the native layout, or the name and size fields would be
    ''' read from the wrong offsets.
    ''' </summary>
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Int32
        Dim nFileSizeLow As Int32
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' Fixed 260-character name buffer, equal to MAX_PATH, marshalled inline. The 14-character
        ''' field after it holds the short alternate name.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=260), VBFixedString(260)>
        Public cFileName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=14), VBFixedString(14)>
        Public cAlternate As String
    End Structure
    ''' <summary>
    ''' A 64-bit time split into low and high 32-bit halves, as the Win32 API stores it.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

#Region "FTP Open Close"


    ''' <summary>
    ''' Validates and resolves the host, checks that the machine is online, saves all settings to
    ''' the public fields, then opens the root and session handles. It returns True only when both
    ''' handles were obtained, and every failure is reported through ftpStatusChanged. The saved
    ''' fields are used again later by the methods that open the secondary handle.
    ''' </summary>
    Public Function FTPOpen(ByVal w_IP As String, ByVal w_user As String, ByVal w_password As String, ByVal w_port As Integer, ByVal w_passive As Boolean, ByVal w_urlProxy As String, ByVal w_UserProxy As String, ByVal w_PasswordProxy As String) As Boolean
        Try

            ' w_IP is passed both by value and by reference, so a host name is replaced by its
            ' resolved address before it is stored.
            If Not GetValidIP(w_IP, w_IP) Then
                RaiseEvent ftpStatusChanged("error : invalid address")
                Return False
            End If
            Dim dwFlags As Integer
            ' InternetGetConnectedState returns 0 when no connection is reported. Loopback is
            ' exempt, so a local server can still be reached offline.
            If InternetGetConnectedState(dwFlags, 0) = 0 And w_IP <> "127.0.0.1" Then
                RaiseEvent ftpStatusChanged("NO connection ")

                Return False
            End If


            ' The settings are stored before any handle is opened, so they keep the new values
            ' even if the connection attempt that follows fails.
            IP = w_IP
            port = w_port
            user = w_user
            password = w_password
            passive = w_passive
            urlProxy = w_urlProxy
            userProxy = w_UserProxy
            passwordProxy = w_PasswordProxy


            ' An empty or missing proxy URL selects a direct connection. Any other value opens the
            ' root handle in named-proxy mode.
            If urlProxy Is Nothing Or urlProxy = "" Then
                hInternet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_DIRECT, vbNullString, vbNullString, INTERNET_FLAG_NO_CACHE_WRITE)

            Else
                hInternet = InternetOpen("MyFTP Control", INTERNET_OPEN_TYPE_PROXY, urlProxy, userProxy + "," + passwordProxy, INTERNET_FLAG_NO_CACHE_WRITE)

            End If

            ' Option 2 is INTERNET_OPTION_CONNECT_TIMEOUT, set to 120000 ms (two minutes). The
            ' last argument is the 4-byte size of the value.
            InternetSetOption(hInternet, 2, 120000, 4)
            'Connettersi all'host da aprire
            Dim Eprog As String
            ' A zero root handle means InternetOpen failed. Err.LastDllError then holds the
            ' WinInet code that GetECode translates.
            If hInternet = Nothing Then
                Eprog = GetECode(Err.LastDllError)
                RaiseEvent ftpStatusChanged("no connection : " + Eprog)

                FTPOpen = False
                Exit Function

            Else
                ' Opens the FTP session with context value 1, reusing an existing matching
                ' connection where possible, and adds the passive flag when passive is True.
                hConnect = InternetConnect(hInternet, IP, port, user, password, INTERNET_SERVICE_FTP, INTERNET_FLAG_EXISTING_CONNECT Or (If(passive, INTERNET_FLAG_PASSIVE, 0)), 1)
                ' A nonzero handle counts as success.
                If hConnect Then
                    RaiseEvent ftpStatusChanged("connection OK")

                    Return True
                Else
                    Dim s As String = GetECode(Err.LastDllError)
                    RaiseEvent ftpStatusChanged("no connection : " + s)

                    Return False
                End If

            End If

        Catch ex As Exception
            RaiseEvent ftpStatusChanged("Error :  " + Err.Description)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the session handle before the root handle and zeroes both fields. It reports "close
    ''' connection" and returns True whatever the close calls return.
    ''' </summary>
    Public Function FTPClose() As Boolean
        'Close the connection
        InternetCloseHandle(hConnect)

        'close the root internet handle
        InternetCloseHandle(hInternet)
        InternetSetStatusCallback(hInternet, Nothing)
        hConnect = Nothing
        hInternet = Nothing
        RaiseEvent ftpStatusChanged("close connection")

        Return True

    End Function
#End Region
    ''' <summary>
    ''' Lists a remote folder over the secondary handle by sending a raw LIST -al and parsing each
    ''' text line with GetMatchingRegex into directoryWIN_FTP entries, leaving out "." and "..".
    ''' Callers get Nothing on every failure path: connect, command and read.
    ''' </summary>
    Public Function FTPListDirectory(ByVal path As String) As List(Of directoryWIN_FTP)

        Dim BytesReceived As Long = Nothing
        Dim NumBytes As Long = 0
        Dim nBufferSize As Integer
        nBufferSize = 8192
        Dim Buffer(nBufferSize - 1) As Byte
        Dim listingDirectory As String
        Dim ListDirectory As List(Of directoryWIN_FTP) = New List(Of directoryWIN_FTP)
        'apertura directory
        If hconnectFind = Nothing Then

            ' Uses the root handle and the settings saved by FTPOpen, so FTPOpen must have run
            ' first.
            hconnectFind = InternetConnect(hInternet, IP, port, user, password, INTERNET_SERVICE_FTP, INTERNET_FLAG_EXISTING_CONNECT Or (If(passive, INTERNET_FLAG_PASSIVE, 0)), 1)

        End If
        If hconnectFind = Nothing Then
            Dim Eprog As String
            Eprog = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("Error :  " + Eprog)

        Else

            ' Asks the server for UTF-8 names without opening a data channel. The result is
            ' ignored, so servers that reject OPTS still get listed.
            ftpCommand(hconnectFind, False, 1, "OPTS UTF8 on", Nothing, NumBytes)


            ' True requests a data channel, whose handle comes back in NumBytes and is read below.
            ' Trim drops the trailing space left when path is empty, so the command becomes plain
            ' LIST -al.
            If Not ftpCommand(hconnectFind, True, 1, Trim("LIST -al " & path), Nothing, NumBytes) Then
                Dim Eprog As String
                Eprog = GetECode(Err.LastDllError)
                RaiseEvent ftpStatusChanged("Error :  " + Eprog)
                InternetCloseHandle(hconnectFind)
                hconnectFind = Nothing

            Else
                listingDirectory = ""


                Do
                    Array.Clear(Buffer, Buffer.GetLowerBound(0), Buffer.Length)
                    ' Reads at most 8191 bytes into the 8192-byte buffer. The loop goes on only
                    ' while a read fills that whole request: a 10000-byte listing reads 8191 bytes
                    ' and then 1809 bytes and stops, and a listing of exactly 8191 bytes needs one
                    ' more read that returns 0.
                    If InternetReadFile(NumBytes, Buffer(0), (nBufferSize - 1), BytesReceived) = 0 Then
                        Dim Eprog As String
                        Eprog = GetECode(Err.LastDllError)
                        RaiseEvent ftpStatusChanged("Error :  " + Eprog)
                        InternetCloseHandle(hconnectFind)
                        hconnectFind = Nothing

                        Return Nothing
                    End If
                    listingDirectory = listingDirectory & System.Text.Encoding.Default.GetString(Buffer)
                Loop While BytesReceived >= nBufferSize - 1

                Dim listadir() As String

                ' The buffer is cleared before each read and decoded whole, so each chunk ends in
                ' zero bytes. Removing them before the CRLF split keeps them out of the last name
                ' of each chunk.
                listadir = Split(Replace(listingDirectory, vbNullChar, ""), vbCrLf)


                For i As Integer = 0 To listadir.Length - 1

                    If Not listadir(i) = "" Then
                        Dim mInfo As Match = GetMatchingRegex(listadir(i))
                        If Not IsNothing(mInfo) Then

                            Dim infoDir As directoryWIN_FTP = New directoryWIN_FTP
                            ' Entries whose dir letter is "d" get type 1 and those with "l" get
                            ' type 2. Any other letter, including DOS-style lines where dir is
                            ' "<DIR>" or empty, gets type 3.
                            If Not (mInfo.Groups("name").Value = "." Or mInfo.Groups("name").Value = "..") Then
                                infoDir.TipoFile = 3
                                If mInfo.Groups("dir").Value = "d" Then
                                    infoDir.TipoFile = 1
                                End If
                                If mInfo.Groups("dir").Value = "l" Then
                                    infoDir.TipoFile = 2
                                End If

                                infoDir.NomeFile = mInfo.Groups("name").Value
                                infoDir.SizeFile = mInfo.Groups("size").Value
                                infoDir.DataFile = mInfo.Groups("timestamp").Value
                                infoDir.PermFile = mInfo.Groups("permission").Value
                                infoDir.PathFile = path
                                ListDirectory.Add(infoDir)
                            End If
                        End If


                    End If

                Next
                ' Moves the main session into the listed folder, so later relative operations on
                ' hConnect act on what the caller just saw. The result of this call is not
                ' checked.
                FtpSetCurrentDirectory(hConnect, path)

                ' The secondary handle is closed after each listing and reopened by the next call.
                InternetCloseHandle(hconnectFind)
                hconnectFind = Nothing
                Return ListDirectory
            End If


        End If

    End Function
    ''' <summary>
    ''' Fills a MAX_PATH buffer of spaces through FtpGetCurrentDirectory and trims it. It returns ""
    ''' and reports the error when the call fails.
    ''' </summary>
    Public Function FtpCurrentDirectory() As String
        Dim directory As String = Space(MAX_PATH)
        ' get the Current FTP directory.
        If FtpGetCurrentDirectory(hConnect, directory, Len(directory)) = 0 Then
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)

            Return ""
        Else
            ' returned true
            ' return the current directory value.
            Return Trim(directory)
        End If

    End Function

    'Method will create a new directory on the FTP server
    Public Function FtpDirectoryCreate(ByVal CreateNewDirName As String) As Boolean

        'create a directory on the FTP using the value
        'contained in the CreateNewDirName variable
        If Not FtpCreateDirectory(hConnect, CreateNewDirName) Then
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)
            Return False
        Else
            'returned true
            Return True
        End If
    End Function

    Public Function FtpFileRename(ByVal ExistingFileName As String, ByVal RenameFile As String) As Boolean

        If Not FtpRenameFile(hConnect, ExistingFileName, RenameFile) Then
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)

            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Sends any raw FTP command over the secondary handle. It returns the translated error text on
    ''' failure, or "" on success.
    ''' </summary>
    Public Function FTPCommandFile(ByVal command As String) As String

        Dim BytesReceived As Long
        Dim NumBytes As Long = 0
        Dim Buffer(BUFFERSIZE - 1) As Byte
        Dim lineCommandFile As String = ""
        Dim nbuffer As Integer = BUFFERSIZE
        Try
            If hconnectFind = Nothing Then
                hconnectFind = InternetConnect(hInternet, IP, port, user, password, INTERNET_SERVICE_FTP, INTERNET_FLAG_EXISTING_CONNECT Or (If(passive, INTERNET_FLAG_PASSIVE, 0)), 1)
            End If


            ' InStr gives a position, 0 when absent, and Or combines the two positions, so any
            ' nonzero result counts as a listing command. For example, "list /pub" upper-cases to
            ' "LIST /PUB", InStr gives 1, and a data channel is opened and drained.
            If InStr(command.ToUpper, "LIST") Or InStr(command.ToUpper, "NLST") Then
                ' Context 2 is used here, while the listing and keep-alive methods use 1.
                If Not ftpCommand(hconnectFind, True, 2, command, Nothing, NumBytes) Then
                    'errore lista
                    Dim Eprog As String = GetECode(Err.LastDllError)
                    RaiseEvent ftpStatusChanged("Error command :  " + Eprog)
                    InternetCloseHandle(hconnectFind)
                    hconnectFind = Nothing
                    Return Eprog

                Else

                    Do
                        Array.Clear(Buffer, Buffer.GetLowerBound(0), Buffer.Length)

                        ' Same 8191-byte read and full-chunk loop rule as in FTPListDirectory,
                        ' with the data handle returned by ftpCommand in NumBytes.
                        If InternetReadFile(NumBytes, Buffer(0), (nbuffer - 1), BytesReceived) = 0 Then

                            Dim Eprog As String = GetECode(Err.LastDllError)
                            RaiseEvent ftpStatusChanged("Error :  " + Eprog.ToString)
                            InternetCloseHandle(hconnectFind)
                            hconnectFind = Nothing
                            Return Eprog
                        End If
                        lineCommandFile &= System.Text.Encoding.Default.GetString(Buffer)

                    Loop While BytesReceived >= (nbuffer - 1)
                End If
            Else
                ' Commands other than listings expect no data channel, so only the success of
                ' sending them is checked.
                If Not ftpCommand(hconnectFind, False, 2, command, Nothing, NumBytes) Then
                    Dim Eprog As String
                    Eprog = GetECode(Err.LastDllError)
                    RaiseEvent ftpStatusChanged("Error command :  " + Eprog)
                    InternetCloseHandle(hconnectFind)
                    hconnectFind = Nothing
                    Return Eprog
                End If


            End If
        Catch

            RaiseEvent ftpStatusChanged("Error command :  " + Err.Description)
            InternetCloseHandle(hconnectFind)
            hconnectFind = Nothing
            Return Err.Description
        End Try
        ' Reached only on success. The secondary handle is closed here just as it is on each error
        ' path.
        InternetCloseHandle(hconnectFind)
        hconnectFind = Nothing
        Return ""
    End Function
    '----------------------------------------------------------
    Public Function FtpDeleteFile(ByVal remoteFile As String) As Boolean

        ' This method's own name hides the WinInet FtpDeleteFile, so that one is named through its
        ' module.
        If Not InternetApi.FtpDeleteFile(hConnect, remoteFile) Then
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)
            Return False
        Else
            Return True
        End If
    End Function
    '-------------------------------------------------------

    'Method will delete a directory from the FTP server

    Public Function FtpDeleteDirectory(ByVal RemoveDirectoryName As String) As Boolean

        ' Works on the main session, so a relative name is resolved against the folder last set on
        ' hConnect.
        If Not FtpRemoveDirectory(hConnect, RemoveDirectoryName) Then
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Walks a remote tree depth first and appends every file and folder to elencofile, with its
    ''' remote path, a mirrored local path under path_local, its size and its type (1 folder, 3
    ''' file). Entries of one folder are collected before its subfolders are visited. The main
    ''' session's current folder is left at the last folder entered.
    ''' </summary>
    Public Function ftpDirectoryListRecurs(ByVal path_local As String, ByVal path_remote As String, ByVal path_directory As String, ByRef elencofile As List(Of file_trasf_Ftp)) As Boolean

        Dim dir_rem, dir_loc As String


        Dim Find32 As New WIN32_FIND_DATA
        Dim info_file As New file_trasf_Ftp

        Dim listafile As List(Of WIN32_FIND_DATA) = New List(Of WIN32_FIND_DATA)
        ' At the remote root the full folder path is kept. Otherwise the first occurrence of
        ' path_remote is cut out, so "/pub/a/b" under "/pub" becomes "/a/b", and "/pub/pubs" gives
        ' "/pubs". A folder entered from the root has a path such as "//pub", which still works.
        dir_rem = EscapeDataString(If(path_remote = "/", path_directory, New System.Text.RegularExpressions.Regex(System.Text.RegularExpressions.Regex.Escape(path_remote)).Replace(path_directory, "", 1)))
        ' A folder that cannot be entered is reported and not listed, as the current folder
        ' would be listed in its place.
        If Not FtpSetCurrentDirectory(hConnect, path_directory) Then
            RaiseEvent ftpStatusChanged("error : " + GetECode(Err.LastDllError))
            Exit Function
        End If
        ' Lists "*.*" relative to the folder just entered on hConnect.
        hfind = FtpFindFirstFile(hConnect, "*.*", Find32, Nothing, Nothing)
        ' A zero handle means the folder could not be listed.
        If hfind Then
            Do
                info_file = New file_trasf_Ftp
                info_file.nomefile = Find32.cFileName
                info_file.pathremote = System.Text.RegularExpressions.Regex.Replace(path_directory & "/" & Find32.cFileName, "/{2,}", "/")
                ' Forward slashes become backslashes and runs of backslashes collapse, so "C:\dl"
                ' joined with a part starting "/a" gives "C:\dl\\a" and then "C:\dl\a".
                info_file.pathLocal = System.Text.RegularExpressions.Regex.Replace(Replace(path_local & "\" & dir_rem & "\" & EscapeDataString(Find32.cFileName), "/", "\"), "\\{2,}", "\")
                ' The size is rebuilt from the two 32-bit halves in Double arithmetic so it does
                ' not overflow Integer, with the low half taken unsigned. For example, high 1 and
                ' low 5 give 1 * 4294967296 + 5 = 4294967301. Folders always get size 0.
                info_file.size = If(Find32.dwFileAttributes = FileAttributes.Directory, 0, Find32.nFileSizeHigh * (MAXDWORD + 1) + (Find32.nFileSizeLow And &HFFFFFFFFL))
                ' An entry counts as a folder only when its attribute value equals the directory
                ' flag exactly. The same test is used for its size and for recursion.
                info_file.tipo = If(Find32.dwFileAttributes = FileAttributes.Directory, 1, 3)
                elencofile.Add(info_file)

                ' A copy of each record is kept so the subfolders can be visited after this
                ' folder's find handle is closed.
                listafile.Add(Find32)

            Loop While InternetFindNextFile(hfind, Find32)


            ' WinInet allows only one FtpFindFirstFile enumeration at a time per FTP session, so
            ' the handle is closed before any recursion starts a new one.
            InternetCloseHandle(hfind)
            For Each f As WIN32_FIND_DATA In listafile
                If f.dwFileAttributes = FileAttributes.Directory Then
                    ftpDirectoryListRecurs(path_local, path_remote, path_directory & "/" & f.cFileName, elencofile)
                End If
            Next


        Else
            Dim s As String = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("error : " + s)
            Exit Function
        End If
        InternetCloseHandle(hfind)
    End Function
    ''' <summary>
    ''' Searches a remote tree depth first for names matching fileCercato with the VB Like operator,
    ''' so wildcards such as "*.txt" or "data??.csv" apply. Matches are added with an empty local
    ''' path. A folder that cannot be entered is skipped without a message, and setting wbreak stops
    ''' the whole search.
    ''' </summary>
    Public Function ftpRicercaRicorsiva(ByVal fileCercato As String, ByVal path_directory As String, ByRef elencofile As List(Of file_trasf_Ftp)) As Boolean

        Dim Find32 As New WIN32_FIND_DATA
        Dim info_file As New file_trasf_Ftp

        Dim listafile As List(Of WIN32_FIND_DATA) = New List(Of WIN32_FIND_DATA)

        If FtpSetCurrentDirectory(hConnect, path_directory) Then


            hfind = FtpFindFirstFile(hConnect, "*.*", Find32, Nothing, Nothing)
            If hfind Then
                Do
                    ' Every entry is tested, folders included, so a folder whose name matches is
                    ' listed as a result and is still searched.
                    If Find32.cFileName Like fileCercato Then

                        info_file = New file_trasf_Ftp
                        info_file.nomefile = Find32.cFileName
                        info_file.pathremote = System.Text.RegularExpressions.Regex.Replace(path_directory & "/" & Find32.cFileName, "/{2,}", "/")
                        info_file.pathLocal = ""

                        info_file.size = If(Find32.dwFileAttributes = FileAttributes.Directory, 0, Find32.nFileSizeHigh * (MAXDWORD + 1) + (Find32.nFileSizeLow And &HFFFFFFFFL))
                        info_file.tipo = If(Find32.dwFileAttributes = FileAttributes.Directory, 1, 3)
                        ' The list is locked while adding, so another thread can read elencofile
                        ' while the search is running.
                        SyncLock elencofile
                            elencofile.Add(info_file)
                        End SyncLock
                    End If

                    ' Publishes the folder being scanned for progress display.
                    wlocalFile = path_directory
                    listafile.Add(Find32)
                    If wbreak Then
                        InternetCloseHandle(hfind)
                        Exit Function
                    End If
                Loop While InternetFindNextFile(hfind, Find32)
                InternetCloseHandle(hfind)

                ' Subfolders are visited only after the find handle is closed, for the
                ' single-enumeration rule described in ftpDirectoryListRecurs.
                For Each f As WIN32_FIND_DATA In listafile
                    If f.dwFileAttributes = FileAttributes.Directory Then
                        ftpRicercaRicorsiva(fileCercato, path_directory & "/" & f.cFileName, elencofile)
                        If wbreak Then
                            InternetCloseHandle(hfind)
                            Exit Function
                        End If
                    End If
                Next
                InternetCloseHandle(hfind)
            End If
        End If


    End Function
    ''' <summary>
    ''' Sends NOOP over a freshly opened secondary handle and closes it afterwards. Errors are only
    ''' reported through ftpStatusChanged.
    ''' </summary>
    Public Sub ftpKeepLive()


        Dim NumBytes As Long = 0

        If hconnectFind = Nothing Then

            hconnectFind = InternetConnect(hInternet, IP, port, user, password, INTERNET_SERVICE_FTP, INTERNET_FLAG_EXISTING_CONNECT Or (If(passive, INTERNET_FLAG_PASSIVE, 0)), 1)

        End If


        If hconnectFind = 0 Then
            Dim Eprog As String
            Eprog = GetECode(Err.LastDllError)
            RaiseEvent ftpStatusChanged("Error :  " + Eprog)
            Exit Sub
        Else
            If Not ftpCommand(hconnectFind, False, 1, "NOOP", Nothing, NumBytes) Then
                Dim Eprog As String
                Eprog = GetECode(Err.LastDllError)
                RaiseEvent ftpStatusChanged("Error :  " + Eprog)
                InternetCloseHandle(hconnectFind)
                hconnectFind = Nothing
                Exit Sub
            End If
            InternetCloseHandle(hconnectFind)
            hconnectFind = Nothing

        End If

    End Sub
#End Region

#Region "function"
    ''' <summary>
    ''' Tries the listing patterns in order and returns the first successful match, or Nothing when
    ''' none fits. The first five patterns cover Unix-style lines with a year or an hh:mm time and
    ''' with named or numeric owners. The last covers DOS-style lines with a date, AM/PM time and an
    ''' optional &lt;DIR&gt; marker.
    ''' </summary>
    Private Function GetMatchingRegex(ByVal line As String) As Match
        Dim rx As Regex = Nothing
        Dim m As Match = Nothing
        Dim regpatterns As String() = New String() _
    {
    "(?<dir>[\-psdclb])(?<permission>([\-r][\-w][\-xstST]){3})\s+\d+\s+\w+\s+\w+\s+(?<size>\d+)\s+(?<timestamp>\w+\s+\d+\s+\d{4})\s+(?<name>.+)",
    "(?<dir>[\-psdclb])(?<permission>([\-r][\-w][\-xstST]){3})\s+\d+\s+\d+\s+(?<size>\d+)\s+(?<timestamp>\w+\s+\d+\s+\d{4})\s+(?<name>.+)",
    "(?<dir>[\-psdclb])(?<permission>([\-r][\-w][\-xstST]){3})\s+\d+\s+\d+\s+(?<size>\d+)\s+(?<timestamp>\w+\s+\d+\s+\d{1,2}:\d{2})\s+(?<name>.+)",
    "(?<dir>[\-psdclb])(?<permission>([\-r][\-w][\-xstST]){3})\s+\d+\s+\w+\s+\w+\s+(?<size>\d+)\s+(?<timestamp>\w+\s+\d+\s+\d{1,2}:\d{2})\s+(?<name>.+)",
"(?<dir>[\-psdclb])(?<permission>([\-r][\-w][\-xstST]){3})(\s+)(?<size>(\d+))(\s+)(?<ctbit>(\w+\s\w+))(\s+)(?<size2>(\d+))\s+(?<timestamp>\w+\s+\d+\s+\d{2}:\d{2})\s+(?<name>.+)",
    "(?<timestamp>\d{2}\-\d{2}\-\d{2}\s+\d{2}:\d{2}[Aa|Pp][mM])\s+(?<dir>\<\w+\>){0,1}(?<size>\d+){0,1}\s+(?<name>.+)"
}
        ' The order matters: a line that matches more than one pattern gets the group values of
        ' the earliest one.
        For i As Integer = 0 To regpatterns.Length - 1
            rx = New Regex(regpatterns(i))
            m = rx.Match(line)
            If m.Success Then
                GetMatchingRegex = m
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Turns a WinInet error code from 12001 to 12031, or 12036, into a message. Any other code
    ''' falls back to the current Err.Description.
    ''' </summary>
    Public Function GetECode(ByVal lErrorCode As Long) As String

        Select Case lErrorCode

            Case (12001)
                GetECode = "No more handles could be generated at this time"
            Case (12002)
                GetECode = "The request has timed out."
            Case (12003)
                Dim lpdwErrorCode As Long
                Dim sBuff As String
                Dim lpdwBuffLen As Long

                sBuff = Space(256)
                lpdwBuffLen = Len(sBuff)

                ' 12003 means the server sent an extended error, so the server's last response
                ' text is fetched into a 256-character buffer and trimmed. The fixed message is
                ' used only if that fetch fails.
                If InternetGetLastResponseInfo(lErrorCode, sBuff, lpdwBuffLen) Then
                    GetECode = Trim(sBuff)
                Else
                    GetECode = "Extended error returned from server."
                End If

            Case (12004)
                GetECode = "An internal error has occurred."
            Case (12005)
                GetECode = "URL is invalid."
            Case (12006)
                GetECode = "URL scheme could not be recognized, or is not supported."
            Case (12007)
                GetECode = "Server name could not be resolved."
            Case (12008)
                GetECode = "Requested protocol could not be located."
            Case (12009)
                GetECode = "A request to InternetQueryOption or InternetSetOption specified an invalid option value."
            Case (12010)
                GetECode = "Length of an option supplied to InternetQueryOption or InternetSetOption is incorrect for the type of option specified."
            Case (12011)
                GetECode = "The request option can not be set, only queried. "
            Case (12012)
                GetECode = "The Win32 Internet support is being shutdown or unloaded."
            Case (12013)
                GetECode = "Request to connect and login to an FTP server could not be completed because the supplied user name is incorrect."
            Case (12014)
                GetECode = "Request to connect and login to an FTP server could not be completed because the supplied password is incorrect. "
            Case (12015)
                GetECode = "Request to connect to and login to an FTP server failed."
            Case (12016)
                GetECode = "Requested operation is invalid. "
            Case (12017)
                GetECode = "Operation was cancelled, usually because the handle on which the request was operating was closed before the operation completed."
            Case (12018)
                GetECode = "Type of handle supplied is incorrect for this operation."
            Case (12019)
                GetECode = "Requested operation can not be carried out because the handle supplied is not in the correct state."
            Case (12020)
                GetECode = "Request can not be made via a proxy."
            Case (12021)
                GetECode = "A required registry value could not be located."
            Case (12022)
                GetECode = "A required registry value was located but is an incorrect type or has an invalid value."
            Case (12023)
                GetECode = "Direct network access cannot be made at this time."
            Case (12024)
                GetECode = "An asynchronous request could not be made because a zero context value was supplied."
            Case (12025)
                GetECode = "An asynchronous request could not be made because a callback function has not been set."
            Case (12026)
                GetECode = "The required operation could not be completed because one or more requests are pending."
            Case (12027)
                GetECode = "The format of the request is invalid."
            Case (12028)
                GetECode = "The requested item could not be located."
            Case (12029)
                GetECode = "The attempt to connect to the server failed."
            Case (12030)
                GetECode = "The connection with the server has been terminated."
            Case (12031)
                GetECode = "The connection with the server has been reset."
            Case (12036)
                GetECode = "The request failed because the handle already exists."

            Case Else
                GetECode = Err.Description
        End Select
    End Function

    ''' <summary>
    ''' Puts an address for url into ipaddr and returns True, or sets ipaddr to "" and returns False
    ''' when the name cannot be resolved.
    ''' </summary>
    Private Function GetValidIP(ByVal url As String, ByRef ipaddr As String) As Boolean

        Dim ipRegex As String = "\b(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\b"
        If Regex.IsMatch(url, ipRegex) Then
            ipaddr = url
            Return True
        Else
            Try
                Dim addresses As System.Net.IPAddress() = System.Net.Dns.GetHostEntry(url).AddressList
                ' With two or more addresses the second one is taken, otherwise the first. An
                ' empty list throws on index 0, which the Catch turns into False.
                ipaddr = If(addresses.Length > 1, addresses(1).ToString(), addresses(0).ToString())
                Return True
            Catch ex As Exception
                ipaddr = ""
                Return False
            End Try
        End If
    End Function


#End Region

End Class
