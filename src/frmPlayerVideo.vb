' Plays a live channel in the embedded AxVLCPlugin21 player, using a receiver profile stored in
' the registry, with volume, mute, pause and full-screen buttons. On load the profile names fill
' the combo and the default profile is selected. If that profile's CodSettings equals Enigma2_V4,
' PlayerVideoStreaming starts. Choosing another profile repeats the check and restarts playback.
' The caller must set urlStreaming, nomeCanale and iptv before the form loads, because Load
' already reads them. The open profile key in prof is shared by the streaming code and is closed
' on a profile switch or on dispose.
Imports System.Windows.Forms.Screen
Imports Microsoft.Win32
Imports System.Xml

Public Class frmPlayerVideo
    ''' <summary>
    ''' Opened writable under HKCU; its subkeys are the profiles and its Default value names the one
    ''' preselected on load.
    ''' </summary>
    Dim regKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Currently open profile subkey; each switch closes the previous one before opening the next.
    ''' </summary>
    Dim prof As RegistryKey
    ''' <summary>
    ''' Level set by the +/- buttons, kept between 0 and 200; muting leaves it unchanged, so the
    ''' next step starts from the pre-mute level.
    ''' </summary>
    Dim volume As Integer = 100
    Dim volumePrec As Integer = 0

    ''' <summary>
    ''' With iptv set this is the complete stream URL; otherwise it is the service reference
    ''' appended to the streaming path and passed as sRef.
    ''' </summary>
    Public urlStreaming As String
    Public nomeCanale As String
    Public iptv As Boolean

#Region " Per muovere forms senza bordi "
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' Dragging the title label moves the form; the grab point inside the label is remembered so
    ''' the form keeps the same offset under the cursor.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = True
        Me.Cursor = Cursors.NoMove2D
        MoveForm_MousePosition = e.Location
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        ' e.Location is relative to the label, which does not move within the form, so the
        ' difference from the grab point is the exact distance to shift the form.
        If MoveForm Then Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmPlayerVideo_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Draws a one-pixel gray frame around the client area, since the form shows no border of
        ' its own.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

#End Region


    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        ' The playlist is stopped and cleared and the player control is disposed before the form,
        ' so playback ends together with the window.
        AxVLCPlugin21.playlist.stop()
        AxVLCPlugin21.playlist.items.clear()
        AxVLCPlugin21.Dispose()
        Cursor = Cursors.Default
        Tag = Nothing
        Me.Dispose()

    End Sub

    Sub PlayerVideoStreaming()
        Cursor = Cursors.WaitCursor

        Dim f As New ftp
        ' Without a connection a message is shown and nothing is requested from the receiver or
        ' the player.
        If f.ConnessioneInternet = False Then
            Dim m As New frmMessageBox("Display", messageIcon.info, msg024)
            m.ShowDialog()
            m.Dispose()
            Refresh()
            Cursor = Cursors.Default
            Exit Sub
        End If

        lblTesto.Text = "Player Canale " & nomeCanale

        Dim uri As New Uri("http://" & prof.GetValue("Indirizzo").ToString & ":" & prof.GetValue("portaStreaming").ToString & "/" & urlStreaming)

        AxVLCPlugin21.Toolbar = False

        Try
            Dim s As String
            If iptv = True Then
                s = urlStreaming
            Else
                Dim settings As New XmlReaderSettings
                ' Ignoring the DTD lets a reply that carries a DOCTYPE load; with the default
                ' setting such a reply throws.
                settings.DtdProcessing = DtdProcessing.Ignore

                Dim url As String = "http://" & prof.GetValue("Indirizzo").ToString & ":" & prof.GetValue("portaHTTP").ToString & "/web/epgservice?sRef=" & urlStreaming
                Dim xmldocument As New Xml.XmlDocument
                Using reader As XmlReader = XmlReader.Create(url, settings)
                    xmldocument.Load(reader)
                End Using
                Dim xmlnodlist As XmlNodeList
                xmlnodlist = xmldocument.GetElementsByTagName("e2eventtitle")
                ' Only the first matching node is used; if the reply has none, the indexer returns
                ' Nothing and the resulting exception lands in the Catch below.
                lblEpgTitolo.Text = xmlnodlist(0).InnerText.Trim

                xmlnodlist = xmldocument.GetElementsByTagName("e2eventdescriptionextended")
                lblEpgDescrizione.Text = xmlnodlist(0).InnerText.Trim

                ' The zap request switches the receiver to the chosen service before its stream is
                ' played; its reply is loaded but not read.
                Dim url1 As String = "http://" & prof.GetValue("Indirizzo").ToString & ":" & prof.GetValue("portaHTTP").ToString & "/web/zap?sRef=" & urlStreaming
                Dim xmldocument1 As New Xml.XmlDocument
                Using reader1 As XmlReader = XmlReader.Create(url1, settings)
                    xmldocument1.Load(reader1)
                End Using
                s = uri.AbsoluteUri
            End If


            AxVLCPlugin21.playlist.items.clear()
            AxVLCPlugin21.playlist.add(s, nomeCanale)
            AxVLCPlugin21.video.deinterlace.enable("linear")
            AxVLCPlugin21.playlist.play()
        Catch ex As Exception
            Dim m As New frmMessageBox("Display", messageIcon.info, msg022)
            m.ShowDialog()
            m.Dispose()
            Refresh()
        End Try

        Cursor = Cursors.Default
    End Sub


#Region " Combo Settings "
    Private Sub frmPlayerVideo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The handler is detached while DataSource and SelectedIndex are set, so filling the combo
        ' does not open a profile and start a stream twice.
        RemoveHandler cbProfilo.SelectedIndexChanged, AddressOf Me.cbProfilo_SelectedIndexChanged
        Dim arrprofili() As String = regKey.GetSubKeyNames
        cbProfilo.DataSource = arrprofili
        ' Found ignoring case: Mono lists the profile subkeys in lower case.
        cbProfilo.SelectedIndex = cbProfilo.FindStringExact(regKey.GetValue("Default").ToString)
        AddHandler cbProfilo.SelectedIndexChanged, AddressOf Me.cbProfilo_SelectedIndexChanged
        ' With no profiles, no key is opened and nothing plays.
        If arrprofili.Length = 0 Then Exit Sub

        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
        ' Only profiles of type Enigma2_V4 can stream; any other type gets a critical message and
        ' playback does not start.
        If prof.GetValue("CodSettings") <> SettingType.Enigma2_V4 Then
            Dim m As New frmMessageBox("Display", messageIcon.Critical, msg053)
            m.ShowDialog()
            m.Dispose()
            Refresh()
            Exit Sub
        End If
        PlayerVideoStreaming()
    End Sub

    Private Sub cbProfilo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProfilo.SelectedIndexChanged
        If prof IsNot Nothing Then prof.Close()
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
        If prof.GetValue("CodSettings") <> SettingType.Enigma2_V4 Then
            Dim m As New frmMessageBox("Display", messageIcon.Critical, msg053)
            m.ShowDialog()
            m.Dispose()
            Refresh()
            Exit Sub
        End If
        PlayerVideoStreaming()
    End Sub

    Private Sub frmPlayerVideo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If prof IsNot Nothing Then prof.Close()
    End Sub

#End Region


    Private Sub bt_meno_Click(sender As System.Object, e As System.EventArgs) Handles bt_meno.Click
        volume -= 10

        ' Clamps at the bottom: for example, 5 minus 10 gives -5, which becomes 0 and shows the
        ' muted icon.
        If volume < 1 Then volume = 0

        AxVLCPlugin21.volume = volume
        pbVolume.Value = volume
        If volume = 0 Then
            btAudio.ImageIndex = 0
        Else
            btAudio.ImageIndex = 1
        End If
    End Sub

    Private Sub bt_plus_Click(sender As System.Object, e As System.EventArgs) Handles bt_plus.Click
        volume += 10

        ' Clamps at the top: for example, 200 plus 10 gives 210, which is set back to 200.
        If volume > 199 Then volume = 200

        AxVLCPlugin21.volume = volume
        pbVolume.Value = volume
        If volume = 0 Then
            btAudio.ImageIndex = 0
        Else
            btAudio.ImageIndex = 1
        End If

    End Sub

    Private Sub pbVolume_Click(sender As System.Object, e As System.EventArgs) Handles pbVolume.Click

    End Sub

    Private Sub btFullScrren_Click(sender As System.Object, e As System.EventArgs) Handles btFullScrren.Click
        AxVLCPlugin21.video.fullscreen = True
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btClose.Click
        ' Image index 2 marks the playing state; pressing it pauses and shows index 6, and
        ' pressing again toggles playback back on.
        If btClose.ImageIndex = 2 Then
            AxVLCPlugin21.playlist.pause()
            btClose.ImageIndex = 6
        Else
            btClose.ImageIndex = 2
            AxVLCPlugin21.playlist.togglePause()

        End If
    End Sub

    Private Sub btAudio_Click(sender As System.Object, e As System.EventArgs) Handles btAudio.Click
        If btAudio.ImageIndex = 1 Then
            btAudio.ImageIndex = 0
            ' Saves the player's current level so unmuting can restore it; the volume field is not
            ' touched.
            volumePrec = AxVLCPlugin21.volume
            AxVLCPlugin21.volume = 0

        Else
            btAudio.ImageIndex = 1
            AxVLCPlugin21.volume = volumePrec
            volumePrec = 0

        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ImpostaLingua()
        ImpostaFont(Me)

    End Sub

    Sub ImpostaLingua()
        If s_Lingua = "" Then Exit Sub
        lblProfilo.Text = CercaTraduzione("profilo", s_Lingua)
        lblTesto.Text = CercaTraduzione("playervideo", s_Lingua)
    End Sub


End Class
