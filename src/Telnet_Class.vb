Imports System.Net.Sockets
Imports System.Text

Public Class Telnet_Class
    ''' <summary>
    ''' Set by Connect; ReadData and WriteData need it, so Connect must succeed first.
    ''' </summary>
    Private oTCPStream As NetworkStream
    Private length As Integer
    Private oTCP As TcpClient
    Private bytWriting() As Byte
    Private bytReading() As Byte
    Private conn As String

    ''' <summary>
    ''' Sends one CR LF terminated command and returns the cleaned reply; ReadData's fixed waits
    ''' make this take at least 600 ms.
    ''' </summary>
    Public Function TelnetWrite(ByVal dato As String) As String
        WriteData(dato + vbCrLf)
        Return ReadData()
    End Function

    ''' <summary>
    ''' Appends progress and server replies to risp without clearing it; returns True only when the
    ''' last reply holds a shell prompt character.
    ''' </summary>
    Public Function Connect(ByVal server As String, ByVal port As Integer, ByVal username As String, ByVal password As String, Optional ByRef risp As String = Nothing) As Boolean
        oTCP = New TcpClient
        oTCP.SendTimeout = 500
        Try
            oTCP.Connect(server, port)
            risp = risp + "Telnet connection " + server.ToString + vbCrLf
        Catch
            risp = risp + "Telnet error connection " + server.ToString + vbCrLf
            oTCP.Close()
            Return False
        End Try
        oTCPStream = oTCP.GetStream()
        'read welcome TELNET
        conn = ReadData()
        'write login
        WriteData(username + vbCrLf)
        ' The half-second pause gives the server time to answer before ReadData.
        System.Threading.Thread.Sleep(500)
        'read password prompt
        conn = ReadData()
        risp = risp + conn
        ' With an empty password no password line is sent, so the prompt check below judges the
        ' reply to the username.
        If password <> "" Then
            'write password and wait
            WriteData(password + vbCrLf)
            System.Threading.Thread.Sleep(500)
            conn = ReadData()
            risp = risp + conn
        End If
        ' For example, a reply ending in "router>" or "user@host:~$" counts as logged in.
        If conn.Contains("#") Or conn.Contains(">") Or conn.Contains("$") Then Return True Else Return False
    End Function

    Public Function Close() As Boolean
        oTCP.Close()
        Return True
    End Function

    Private Function ReadData() As String
        System.Threading.Thread.Sleep(300)
        ' Sized from the client's receive buffer, so each Read can take up to one full buffer.
        ReDim bytReading(oTCP.ReceiveBufferSize)
        Dim value As String = ""
        ' Read on until the server has sent nothing more for 300 ms, so a reply that comes in
        ' several packets, or is longer than one buffer, is returned whole.
        Do
            Dim count As Integer = oTCPStream.Read(bytReading, 0, oTCP.ReceiveBufferSize)
            value &= Encoding.ASCII.GetString(bytReading, 0, count)
            System.Threading.Thread.Sleep(300)
        Loop While oTCPStream.DataAvailable
        ReadData = CleanDisplay(Trim(value))
    End Function

    Private Sub WriteData(ByVal sData As String)
        ' ASCII encoding turns any non-ASCII character into a question mark.
        bytWriting = Encoding.ASCII.GetBytes(sData)
        oTCPStream.Write(bytWriting, 0, bytWriting.Length)
        System.Threading.Thread.Sleep(0)
    End Sub

    ''' <summary>
    ''' Removes terminal escape sequences: colour codes are dropped, DEC line-drawing "x" becomes
    ''' "|", and some cursor-save and reverse-video pairs become brackets.
    ''' </summary>
    Private Function CleanDisplay(ByVal input As String) As String
        input = input.Replace(Chr(27) + "(0x " + Chr(27) + "(B", "|")
        input = input.Replace(Chr(27) + "(0 x" + Chr(27) + "(B", "|")
        input = input.Replace(Chr(27) + ")0" + Chr(27) + "=" + Chr(27) + ">", "")
        input = input.Replace(Chr(27) + "[0m" + Chr(27) + ">", "")
        input = input.Replace(Chr(27) + "7" + Chr(27) + "[7m", "[")
        input = input.Replace(Chr(27) + "[0m*" + Chr(27) + "8" + Chr(27) + "[7m", "]")
        ' The longer sequences above that contain ESC[0m must be replaced first, or this line
        ' would strip their prefix and leave them unmatched.
        input = input.Replace(Chr(27) + "[0m", "")
        input = input.Replace(Chr(27) + "[1;31m", "")
        input = input.Replace(Chr(27) + "[1;32m", "")
        input = input.Replace(Chr(27) + "[1;33m", "")
        input = input.Replace(Chr(27) + "[1;34m", "")
        input = input.Replace(Chr(27) + "[0;35m", "")
        input = input.Replace(Chr(27) + "[1;35m", "")
        input = input.Replace(Chr(27) + "[1;36m", "")
        input = input.Replace(Chr(27) + "[1;37m", "")
        input = input.Replace(Chr(27) + "[1;38m", "")
        input = input.Replace(Chr(27) + "[1;39m", "")
        input = input.Replace(Chr(27) + "[0;0m", "")
        Return input
    End Function
End Class
