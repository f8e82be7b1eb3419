Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Win32

Public Class frmConsoleTelnet

    ''' <summary>
    ''' Opened writable under the current user; each subkey is one connection profile, and its
    ''' "Default" value names the profile picked when the form loads.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Subkey of the profile now shown in the combo box, reopened on every selection change.
    ''' </summary>
    Dim prof As RegistryKey

        ''' <summary>
        ''' These four start with the selected profile's values, but Connect reloads them from the
        ''' text boxes, so anything edited there is what gets used.
        ''' </summary>
        Dim _hostname As String = ""
        Dim _username As String = ""
        Dim _password As String = ""
        Dim _port As Integer = 23

        ''' <summary>
        ''' Set only by a successful Connect; until then Send and Read fail on the missing stream
        ''' and show the warning box instead.
        ''' </summary>
        Dim _client As TcpClient
        ''' <summary>
        ''' Holds the last cleaned reply; Read clears it first, and Connect and the input handler
        ''' write it to the console.
        ''' </summary>
        Dim _data As String

        ''' <summary>
        ''' Both arrays have 129 elements (0 to 128); Send replaces the send array with one sized to
        ''' each message.
        ''' </summary>
        Dim _sendbuffer(128) As Byte
        Dim _readbuffer(128) As Byte
        Dim _bytecount As Integer
        Dim buffer_lung As Integer

    Dim _stream As NetworkStream

    Dim lastline As String

    ''' <summary>
    ''' Appends a line feed, encodes the text as UTF-8 and writes every byte of it in one call; any
    ''' failure appears as a warning dialog.
    ''' </summary>
    Private Sub Send(Text As String)
        Try
            _sendbuffer = System.Text.Encoding.UTF8.GetBytes(Text & vbLf)
            _stream.Write(_sendbuffer, 0, _sendbuffer.Length)
        Catch ex As Exception
            Dim MsgBox As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Err.Description)
            MsgBox.ShowDialog()
            MsgBox.Dispose()
            Me.Refresh()
        End Try
    End Sub

        ''' <summary>
        ''' Each pass reads at most 129 bytes and keeps going while more bytes are already waiting.
        ''' A 300-byte reply that has fully arrived takes three passes (129, 129, 42). Bytes that
        ''' arrive after a pass finds none waiting are left for the next Read.
        ''' </summary>
        Private Sub Read()
            _data = ""
            _bytecount = 0

            Try
                Do
                    _bytecount = _stream.Read(_readbuffer, 0, _readbuffer.Length)
                    _data += Encoding.UTF8.GetString(_readbuffer, 0, _bytecount)
                Loop While _stream.DataAvailable

                ' Carriage returns are stripped after cleaning, so each line break reaches the
                ' console as a single line feed. String.Replace keeps an empty reply empty (VB's
                ' Replace would give Nothing, which the console cannot write).
                _data = CleanDisplay(_data).Replace(vbCr, "")
            Catch ex As Exception
                Dim MsgBox As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Err.Description)
                MsgBox.ShowDialog()
                MsgBox.Dispose()
                Me.Refresh()
            End Try
        End Sub

        ''' <summary>
        ''' An unreachable host or a port that is not a number throws inside the Try, and the Return
        ''' stops before the stream is used.
        ''' </summary>
        Public Sub Connect()

            Try
                _hostname = txtHost.Text
                _username = txtUser.Text
                _password = txtPassword.Text
                _port = CType(txtPort.Text, Integer)
                _client = New TcpClient(_hostname, _port)
                ' A read that gets nothing for 5 s fails and shows the error, so a server that sends
                ' no greeting or no reply does not freeze the window.
                _client.ReceiveTimeout = 5000
            Catch ex As Exception
                Dim MsgBox As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Err.Description)
                MsgBox.ShowDialog()
                MsgBox.Dispose()
                Me.Refresh()
                Return
            End Try

            _stream = _client.GetStream()

            ' The one-second pause lets the server's greeting arrive, since Read stops as soon as
            ' no further bytes are waiting.
            Threading.Thread.Sleep(1000)

            Read()

            RichConsole1.Focus()
            RichConsole1.Write(_data)

        End Sub


        'Pulisce il testo derivante dalle comandi telnet
        Private Function CleanDisplay(input As String) As String

            input = input.Replace(ChrW(27) & "(0x " & ChrW(27) & "(B", "|")
            input = input.Replace(ChrW(27) & "(0 x" & ChrW(27) & "(B", "|")
            input = input.Replace(ChrW(27) & ")0" & ChrW(27) & "=" & ChrW(27) & ">", "")
            input = input.Replace(ChrW(27) & "[0m" & ChrW(27) & ">", "")
            input = input.Replace(ChrW(27) & "7" & ChrW(27) & "[7m", "[")
            input = input.Replace(ChrW(27) & "[0m*" & ChrW(27) & "8" & ChrW(27) & "[7m", "]")

            input = input.Replace(ChrW(27) & "[0m", "")
            input = input.Replace(ChrW(27) & "[1;31m", "")
            input = input.Replace(ChrW(27) & "[1;32m", "")
            input = input.Replace(ChrW(27) & "[1;33m", "")
            input = input.Replace(ChrW(27) & "[1;34m", "")
            input = input.Replace(ChrW(27) & "[0;35m", "")
            input = input.Replace(ChrW(27) & "[1;35m", "")
            input = input.Replace(ChrW(27) & "[1;36m", "")
            input = input.Replace(ChrW(27) & "[1;37m", "")
            input = input.Replace(ChrW(27) & "[1;38m", "")
            input = input.Replace(ChrW(27) & "[1;39m", "")
            input = input.Replace(ChrW(27) & "[0;0m", "")

            ' This text is removed wherever it appears, not only after an escape character.
            input = input.Replace("[6n", "")

            Return input

        End Function

        ''' <summary>
        ''' Runs on the UI thread, so the window stays unresponsive through the half-second wait and
        ''' the read, which can take up to the 5 s timeout.
        ''' </summary>
        Private Sub RichConsole1_InputChanged(sender As Object, e As EventArgs) Handles RichConsole1.InputChanged

            Send(sender.input)
            Threading.Thread.Sleep(500)
            Read()
            Threading.Thread.Sleep(1)

            RichConsole1.Focus()
            RichConsole1.Write(_data)

        End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Cursor = Cursors.Default
        ' The Tag set here ("OFF") differs from the one set by the other close button (Nothing),
        ' so code reading the Tag can tell which button closed the form.
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub

    Private Sub tbConnetti_Click(sender As Object, e As EventArgs) Handles btConnetti.Click
        Connect()
    End Sub

    ''' <summary>
    ''' Setting the data source and then the index can each raise SelectedIndexChanged, and that
    ''' handler fills the text boxes from the chosen profile.
    ''' </summary>
    Private Sub frmConsoleTelnet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim valueok As String()
        valueok = regKey.GetSubKeyNames()
        cbProfilo.ComboBox.DataSource = valueok
        ' Found ignoring case: Mono lists the profile subkeys in lower case.
        cbProfilo.SelectedIndex = cbProfilo.FindStringExact(regKey.GetValue("Default").ToString)
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
    End Sub

    Private Sub cbProfilo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProfilo.SelectedIndexChanged
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)

        _hostname = prof.GetValue("Indirizzo").ToString
        _username = prof.GetValue("User").ToString
        _password = prof.GetValue("Password").ToString
        ' Converted to Integer here, then implicitly back to text when it is shown in the port
        ' box.
        _port = CType(prof.GetValue("PortaTelnet"), Integer)

        txtHost.Text = _hostname
        txtUser.Text = _username
        txtPassword.Text = _password
        txtPort.Text = _port

    End Sub

    ''' <summary>
    ''' The translation and font setup come after InitializeComponent because they change controls
    ''' that it creates.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ImpostaLingua()
        ImpostaFont(Me)

    End Sub

    Public Sub ImpostaLingua()
        ' With no language set, the designer's texts stay unchanged.
        If s_Lingua <> "" Then
            tsl_Host.Text = CercaTraduzione("des_Indirizzo", s_Lingua)
            tsl_NomeUtente.Text = CercaTraduzione("des_User", s_Lingua)
            tsl_Password.Text = CercaTraduzione("des_Password", s_Lingua)
            tsl_Porta.Text = CercaTraduzione("des_PortaTelnet", s_Lingua)
            tsl_Profilo.Text = CercaTraduzione("des_Profilo", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btConnetti.Text = CercaTraduzione("connetti", s_Lingua)
            lblTesto.Text = CercaTraduzione("telnet", s_Lingua)
        End If
    End Sub

    Public MoveForm As Boolean        ' Determina se il form è in fase di spostamento
    Public MoveForm_MousePosition As Point ' Tiene traccia della posizione attuale del Mouse
    ''' <summary>
    ''' Remembers where on the title label the drag began, so the later moves can shift the form by
    ''' the mouse's offset from that point.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' A press at (10,5) followed by a move to (14,8) shifts the form by (4,3). The label
            ' moves with the form, so the next move event is measured from the same grab point
            ' again.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmConsoleTelnet_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Runs on every repaint, drawing a one-pixel grey solid border around the client area.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub lblTesto_Click(sender As Object, e As EventArgs) Handles lblTesto.Click

    End Sub

    Private Sub cbProfilo_Click(sender As Object, e As EventArgs) Handles cbProfilo.Click

    End Sub
End Class
