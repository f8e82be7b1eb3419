' Monitors a receiver through its web interface, using HTTP URLs built from the selected registry
' profile's user and password and the address in txtIP. The start button fills the tree with
' bouquets from /web/getservices. Each bouquet loads its services only on first expand, and
' selecting any node that has a reference sends a /web/zap request. While started, Timer1 polls
' /web/signal and shows four values in text boxes and progress bars, optionally looping a tone
' picked by the SNR range. The handlers share the profile key in prof, the XML document and the
' URLs as fields, so a profile must be selected before start.
Imports System.Xml

Public Class frmAnalizer
    Private timerclock As Timer
    ''' <summary>
    ''' Run state flipped by btAvvia_Click; True while Timer1 is polling.
    ''' </summary>
    Dim start As Boolean = False
    '' dichiaro un document che verrà riempito con i miei dati xml
    Dim m_xmld As XmlDocument
    Dim m_nodelist As XmlNodeList
    Dim e2snrdb As String
    Dim e2snr As String
    Dim e2ber As String
    Dim e2acg As String
    Dim url_about As String
    Dim url_sign As String
    Dim url_list As String
    Dim url_serv As String
    Dim url_servs As String
    Public typeSoloBuffer As Boolean
    Dim currNode As String = Nothing
    Dim wpath As String = ""
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Profile subkey opened by the profile combo and read by every handler that builds a URL; the
    ''' combo closes the old handle before opening the next one.
    ''' </summary>
    Dim prof As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Tone switch toggled by btAudio_Click, which uses ImageIndex 0 for on and 1 for off.
    ''' </summary>
    Public sound As Boolean = False
    ''' <summary>
    ''' Which tone loop is playing: -1 none, 0, 1 and 2 for the three SNR ranges in Timer1_Tick.
    ''' </summary>
    Public current_sound As Integer = -1
   
    Private Sub btAvvia_Click(sender As Object, e As System.EventArgs) Handles btAvvia.Click
        ' Only profiles whose CodSettings equals SettingType.Enigma2_V4 may start; any other
        ' profile shows msg053 and leaves the state unchanged.
        If prof.GetValue("CodSettings") <> SettingType.Enigma2_V4 Then
            Dim d As New frmMessageBox("Display", messageIcon.Critical, msg053)
            d.ShowDialog()
            d.Dispose()
            Me.Refresh()
            Exit Sub
        End If
        ' The same button both starts and stops, so the state is flipped first and the branch
        ' below acts on the new value.
        start = Not start
        If start Then
            url_about = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/about"
            url_sign = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/signal"
            url_list = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/getallservices"
            url_serv = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/getservices"

            Try
                ' Prefixing "0" lets a number such as "1000" convert as "01000", which is 1000.
                ' Text that does not convert, or an empty box giving 0, which the Timer rejects,
                ' raises an error that lands in the Catch below.
                Timer1.Interval = "0" & txtmillsec.Text
                TreeView1.Nodes.Clear()
                ' Index of the bouquet node just added under the root, which starts empty after
                ' Clear, so it matches that node's position: the first bouquet is 0, the second 1.
                Dim nodeCount As Integer = -1
                Dim rootNode1 As New TreeNode("Decoder")
                TreeView1.Nodes.Add(rootNode1)
                '' avvio della lettura del xml
                m_xmld = New XmlDocument()
                m_xmld.Load(url_serv)
                ' Selects the root element; the inner loop then walks its child elements, each
                ' expected to hold e2servicereference and e2servicename children.
                m_nodelist = m_xmld.SelectNodes("e2servicelist")
                For Each node As Object In m_nodelist
                    For Each xmlnode As Object In node
                        '' memorizziamo i valori di nome e ID dal xml
                        Dim e2servicereference As String = SpecialEntityCode(xmlnode.item("e2servicereference").innertext)
                        Dim e2servicename As String = SpecialEntityCode(xmlnode.item("e2servicename").innertext)
                        '' dentro al for ogni elemento e2servicename e e2servicereference del mio xml 
                        nodeCount = nodeCount + 1

                        Dim childnode As New TreeNode
                        ' Empty placeholder child, so the tree shows an expand mark before the
                        ' services are loaded; TreeView1_BeforeExpand removes it on first expand.
                        Dim subnode As New TreeNode
                        '' Creo i nuovi nodi con nome e testo
                        childnode.Name = e2servicereference
                        childnode.Text = e2servicename
                        '' aggiungo nodi alla TreeView 
                        TreeView1.Nodes(0).Nodes.Add(childnode)
                        TreeView1.Nodes(0).Nodes(nodeCount).Nodes.Add(subnode)
                    Next
                Next
            Catch ex As Exception
                Dim d As New frmMessageBox("Display", messageIcon.Critical, msg023)
                d.ShowDialog()
                d.Dispose()
                Me.Refresh()
                btAvvia.Text = CercaTraduzione("avvia", s_Lingua)
                txtIP.ReadOnly = False
                txtmillsec.ReadOnly = False
                Timer1.Stop()
                start = False
                Exit Sub
            End Try
            ' The address and interval are locked while polling, because Timer1_Tick uses the
            ' url_sign built above.
            txtIP.ReadOnly = True
            txtmillsec.ReadOnly = True
            btAvvia.Text = CercaTraduzione("ferma", s_Lingua)
            Timer1.Start()
        Else
            btAvvia.Text = CercaTraduzione("avvia", s_Lingua)
            txtIP.ReadOnly = False
            txtmillsec.ReadOnly = False
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            ProgressBar3.Value = 0
            ProgressBar4.Value = 0
            progressbar5.Value = 0
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
            ' Stopping also turns the tone off and sets the audio button back to its off image, so
            ' a new start begins silent.
            My.Computer.Audio.Stop()
            current_sound = -1
            sound = False
            btAudio.ImageIndex = 1
            Timer1.Stop()
        End If
    End Sub

    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' The root has no reference to load, so only bouquet nodes are expanded from the receiver.
        If e.Node.Text <> "Decoder" Then
            ' One child is taken as the placeholder added in btAvvia_Click still being there.
            ' Nodes that have never received a placeholder have no children and are left alone.
            If e.Node.Nodes.Count = 1 Then
                ' This URL carries the user and password, like the ones built in btAvvia_Click.
                url_servs = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/getservices?sRef=" + e.Node.Name
                '' avvio della lettura del xml
                m_xmld = New XmlDocument()
                Try
                    m_xmld.Load(url_servs)
                Catch ex As Exception
                    ' Cancelling keeps the node closed with its placeholder, so a later expand
                    ' retries the request.
                    e.Cancel = True
                    Dim d As New frmMessageBox("Display", messageIcon.Critical, msg023)
                    d.ShowDialog()
                    d.Dispose()
                    Me.Refresh()
                    Exit Sub
                End Try
                m_nodelist = m_xmld.SelectNodes("e2servicelist")
                Dim e2subnode As String
                Dim e2subnode1 As String
                Dim subnode As TreeNode
                For Each node As Object In m_nodelist
                    ' The node is reached as a direct child of the root by its Index, which holds
                    ' for bouquet nodes, the only ones that receive a placeholder. The placeholder
                    ' is removed before the services are added.
                    TreeView1.Nodes(0).Nodes(e.Node.Index).Nodes.RemoveAt(0)
                    For Each xmlnode As Object In node
                        ' memorizziamo i valori di nome e ID dal xml
                        e2subnode = SpecialEntityCode(xmlnode.item("e2servicereference").innertext)
                        e2subnode1 = SpecialEntityCode(xmlnode.item("e2servicename").innertext)
                        '' dentro al for ogni elemento e2servicename e e2servicereference del mio xml 
                        '' aggiungo nodi alla TreeView 
                        subnode = New TreeNode
                        subnode.Name = e2subnode
                        subnode.Text = e2subnode1
                        TreeView1.Nodes(0).Nodes(e.Node.Index).Nodes.Add(subnode)
                    Next
                Next
            End If
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The root and the placeholders have an empty Name, so selecting them sends nothing; both
        ' bouquet and service nodes carry a reference and trigger a zap.
        If TreeView1.SelectedNode.Name.ToString() <> "" Then
            Dim MyUrlC As String
            MyUrlC = "http://" + prof.GetValue("User").ToString + ":" + prof.GetValue("Password") + "@" + txtIP.Text + "/web/zap?sRef=" + TreeView1.SelectedNode.Name.ToString()
            TextBox5.Text = TreeView1.SelectedNode.Text

            '' avvio della lettura del xml
            m_xmld = New XmlDocument()
            Try
                ' The response is not read; loading the URL is what sends the zap request to the
                ' receiver.
                m_xmld.Load(MyUrlC)
            Catch ex As Exception
                Dim d As New frmMessageBox("Display", messageIcon.Critical, msg023)
                d.ShowDialog()
                d.Dispose()
                Me.Refresh()
            End Try

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' Runs on each Timer1 tick while started. A failed load skips this tick silently, so a
        ' receiver that is briefly unreachable does not stop the polling.
        m_xmld = New XmlDocument()
        Try
            m_xmld.Load(url_sign)
        Catch ex As Exception
            Exit Sub
        End Try
        m_nodelist = m_xmld.SelectNodes("e2frontendstatus")
        Dim xmlnode
        For Each xmlnode In m_nodelist
            ' Spaces are removed so the unit sticks to the number, for example "12.5 dB" becomes
            ' "12.5dB".
            e2snrdb = Replace(SpecialEntityCode(xmlnode.Item("e2snrdb").InnerText), " ", "")
            e2snr = Replace(SpecialEntityCode(xmlnode.Item("e2snr").InnerText), " ", "")
            e2ber = Replace(SpecialEntityCode(xmlnode.Item("e2ber").InnerText), " ", "")
            e2acg = Replace(SpecialEntityCode(xmlnode.Item("e2acg").InnerText), " ", "")
            TextBox1.Text = e2snrdb
            TextBox2.Text = e2snr
            TextBox3.Text = e2ber
            TextBox4.Text = e2acg
            ' InStr returns the position of "dB" or 0, and a nonzero position counts as True, so
            ' the value's unit picks which of the two bars is shown.
            If InStr(e2snrdb, "dB") Then
                ProgressBar1.Visible = True
                progressbar5.Visible = False
                '' DB
                ProgressBar1.Value = CInt(CDbl("0" + Replace(e2snrdb, "dB", "")) * 10)
            Else
                ProgressBar1.Visible = False
                progressbar5.Visible = True
                '' %
                progressbar5.Value = CInt(CDbl("0" + Replace(e2snrdb, "%", "")) * 10)
            End If
            '' Progressbar2 snr
            ProgressBar2.Value = CInt("0" + Replace(e2snr, "%", ""))
            ProgressBar4.Value = CInt("0" + Replace(e2acg, "%", ""))
            ' Colour and tone bands for SNR: below 50 green with tone 0, 50 to 79 orange with tone
            ' 1, 80 and up red with tone 2.
            If ProgressBar2.Value < 50 Then
                ProgressBar2.ForeColor = Color.Green
                If sound Then
                    ' The loop already playing for this band is not restarted, so the tone stays
                    ' continuous from tick to tick. This exit also skips the ProgressBar4
                    ' colouring below for this tick.
                    If current_sound = 0 Then Exit Sub
                    current_sound = 0
                    My.Computer.Audio.Play(My.Resources._4, AudioPlayMode.BackgroundLoop)
                Else
                    ' With the tone switched off, every tick stops playback and resets
                    ' current_sound, so switching it back on starts the tone for the current band
                    ' on the next tick.
                    My.Computer.Audio.Stop()
                    current_sound = -1
                End If
            Else
                If ProgressBar2.Value < 80 Then
                    ProgressBar2.ForeColor = Color.Orange
                    If sound Then
                        If current_sound = 1 Then Exit Sub
                        current_sound = 1
                        My.Computer.Audio.Play(My.Resources._5, AudioPlayMode.BackgroundLoop)
                    Else
                        My.Computer.Audio.Stop()
                        current_sound = -1
                    End If
                Else
                    ProgressBar2.ForeColor = Color.Red
                    If sound Then
                        If current_sound = 2 Then Exit Sub
                        current_sound = 2
                        My.Computer.Audio.Play(My.Resources._6, AudioPlayMode.BackgroundLoop)
                    Else
                        My.Computer.Audio.Stop()
                        current_sound = -1
                    End If
                End If
            End If
            ' ProgressBar4 uses the same 50 and 80 bands for colour only, with no tone.
            If ProgressBar4.Value < 50 Then
                ProgressBar4.ForeColor = Color.Green
            Else
                If ProgressBar4.Value < 80 Then
                    ProgressBar4.ForeColor = Color.Orange
                Else
                    ProgressBar4.ForeColor = Color.Red
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' XmlNode.InnerText has already decoded the XML escapes, so these replacements act only on
    ''' entity text that is still present in the value, such as a double-escaped name. Line feeds
    ''' are removed first so names fit on one tree line.
    ''' </summary>
    Public Function SpecialEntityCode(ByVal testo As String) As String
        ' Restituisce il codice Testo se non trova codici speciali
        testo = Replace(testo, Chr(10), "")
        testo = Replace(testo, "&quot;", Chr(34))
        ' Replacements run in order on the output of the previous one, so the text produced by
        ' this line can be matched again by the later entities.
        testo = Replace(testo, "&amp;", Chr(38))
        testo = Replace(testo, "&lt;", Chr(60))
        testo = Replace(testo, "&gt;", Chr(62))
        testo = Replace(testo, "&nbsp;", Chr(32))
        ' Chr maps codes 128 to 255 through the system's ANSI code page, so the character produced
        ' depends on that code page.
        testo = Replace(testo, "&iexcl;", Chr(161))
        testo = Replace(testo, "&cent;", Chr(162))
        testo = Replace(testo, "&pound;", Chr(163))
        testo = Replace(testo, "&curren;", Chr(164))
        testo = Replace(testo, "&yen;", Chr(165))
        testo = Replace(testo, "&brvbar;", Chr(166))
        testo = Replace(testo, "&sect;", Chr(167))
        testo = Replace(testo, "&uml;", Chr(168))
        testo = Replace(testo, "&copy;", Chr(169))
        testo = Replace(testo, "&ordf;", Chr(170))
        testo = Replace(testo, "&laquo;", Chr(171))
        testo = Replace(testo, "&not;", Chr(172))
        testo = Replace(testo, "&shy;", Chr(173))
        testo = Replace(testo, "&reg;", Chr(174))
        testo = Replace(testo, "&macr;", Chr(175))
        testo = Replace(testo, "&deg;", Chr(176))
        testo = Replace(testo, "&plusmn;", Chr(177))
        testo = Replace(testo, "&sup2;", Chr(178))
        testo = Replace(testo, "&sup3;", Chr(179))
        testo = Replace(testo, "&acute;", Chr(180))
        testo = Replace(testo, "&micro;", Chr(181))
        testo = Replace(testo, "&para;", Chr(182))
        ' Middle dot is mapped to the bullet character "•" instead of a Chr code.
        testo = Replace(testo, "&middot;", "•")
        testo = Replace(testo, "&cedil;", Chr(184))
        testo = Replace(testo, "&sup1;", Chr(185))
        testo = Replace(testo, "&ordm;", Chr(186))
        testo = Replace(testo, "&raquo;", Chr(187))
        testo = Replace(testo, "&frac14;", Chr(188))
        testo = Replace(testo, "&frac12;", Chr(189))
        testo = Replace(testo, "&frac34;", Chr(190))
        testo = Replace(testo, "&iquest;", Chr(191))
        testo = Replace(testo, "&Agrave;", Chr(192))
        testo = Replace(testo, "&Aacute;", Chr(193))
        testo = Replace(testo, "&Acirc;", Chr(194))
        testo = Replace(testo, "&Atilde;", Chr(195))
        testo = Replace(testo, "&Auml;", Chr(196))
        testo = Replace(testo, "&Aring;", Chr(197))
        testo = Replace(testo, "&AElig;", Chr(198))
        testo = Replace(testo, "&Ccedil;", Chr(199))
        testo = Replace(testo, "&Egrave;", Chr(200))
        testo = Replace(testo, "&Eacute;", Chr(201))
        testo = Replace(testo, "&Ecirc;", Chr(202))
        testo = Replace(testo, "&Euml;", Chr(203))
        testo = Replace(testo, "&Igrave;", Chr(204))
        testo = Replace(testo, "&Iacute;", Chr(205))
        testo = Replace(testo, "&Icirc;", Chr(206))
        testo = Replace(testo, "&Iuml;", Chr(207))
        testo = Replace(testo, "&ETH;", Chr(208))
        testo = Replace(testo, "&Ntilde;", Chr(209))
        testo = Replace(testo, "&Ograve;", Chr(210))
        testo = Replace(testo, "&Oacute;", Chr(211))
        testo = Replace(testo, "&Ocirc;", Chr(212))
        testo = Replace(testo, "&Otilde;", Chr(213))
        testo = Replace(testo, "&Ouml;", Chr(214))
        testo = Replace(testo, "&times;", Chr(215))
        testo = Replace(testo, "&Oslash;", Chr(216))
        testo = Replace(testo, "&Ugrave;", Chr(217))
        testo = Replace(testo, "&Uacute;", Chr(218))
        testo = Replace(testo, "&Ucirc;", Chr(219))
        testo = Replace(testo, "&Uuml;", Chr(220))
        testo = Replace(testo, "&Yacute;", Chr(221))
        testo = Replace(testo, "&THORN;", Chr(222))
        testo = Replace(testo, "&szlig;", Chr(223))
        testo = Replace(testo, "&agrave;", Chr(224))
        testo = Replace(testo, "&aacute;", Chr(225))
        testo = Replace(testo, "&acirc;", Chr(226))
        testo = Replace(testo, "&atilde;", Chr(227))
        testo = Replace(testo, "&auml;", Chr(228))
        testo = Replace(testo, "&aring;", Chr(229))
        testo = Replace(testo, "&aelig;", Chr(230))
        testo = Replace(testo, "&ccedil;", Chr(231))
        testo = Replace(testo, "&egrave;", Chr(232))
        testo = Replace(testo, "&eacute;", Chr(233))
        testo = Replace(testo, "&ecirc;", Chr(234))
        testo = Replace(testo, "&euml;", Chr(235))
        testo = Replace(testo, "&igrave;", Chr(236))
        testo = Replace(testo, "&iacute;", Chr(237))
        testo = Replace(testo, "&icirc;", Chr(238))
        testo = Replace(testo, "&iuml;", Chr(239))
        testo = Replace(testo, "&eth;", Chr(240))
        testo = Replace(testo, "&ntilde;", Chr(241))
        testo = Replace(testo, "&ograve;", Chr(242))
        testo = Replace(testo, "&oacute;", Chr(243))
        testo = Replace(testo, "&ocirc;", Chr(244))
        testo = Replace(testo, "&otilde;", Chr(245))
        testo = Replace(testo, "&ouml;", Chr(246))
        testo = Replace(testo, "&divide;", Chr(247))
        testo = Replace(testo, "&oslash;", Chr(248))
        testo = Replace(testo, "&ugrave;", Chr(249))
        testo = Replace(testo, "&uacute;", Chr(250))
        testo = Replace(testo, "&ucirc;", Chr(251))
        testo = Replace(testo, "&uuml;", Chr(252))
        testo = Replace(testo, "&yacute;", Chr(253))
        testo = Replace(testo, "&thorn;", Chr(254))
        testo = Replace(testo, "&yuml;", Chr(255))
        Return testo
    End Function

    Sub New()
        ' Chiamata richiesta per la finestra di progettazione.
        InitializeComponent()
        ' Captions are set after InitializeComponent because the controls must exist first; the
        ' fonts are then applied to the whole form.
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub
    Public Sub ImpostaLingua()
        ' With no language set, the designer captions stay as they are.
        If s_Lingua <> "" Then
            lblProfilo.Text = CercaTraduzione("profilo", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btAvvia.Text = CercaTraduzione("avvia", s_Lingua)
            lblTesto.Text = CercaTraduzione("analizer", s_Lingua)
            lblcanale.Text = CercaTraduzione("canale", s_Lingua)
            lblTono.Text = CercaTraduzione("tono", s_Lingua)
        End If
    End Sub
    
    Private Sub frmAnalizer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each subkey under the settings key is a profile, listed by name in the combo.
        Dim s_profilo() As String = regKey.GetSubKeyNames()
        cbProfilo.DataSource = s_profilo
        ' Found ignoring case: Mono lists the profile subkeys in lower case.
        cbProfilo.SelectedIndex = cbProfilo.FindStringExact(regKey.GetValue("Default").ToString)
        If s_profilo.Length <> 0 Then
            ' Opens the selected profile again here, closing any handle the selection change
            ' already opened.
            If prof IsNot Nothing Then prof.Close()
            prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
        End If
    End Sub

    Private Sub cbProfilo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbProfilo.SelectedIndexChanged
        ' The profile key is opened read only. Only "Indirizzo" and "portaHTTP" (the web interface)
        ' are read here, while "User", "Password" and "CodSettings" are read in btAvvia_Click.
        If prof IsNot Nothing Then prof.Close()
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
        txtIP.Text = prof.GetValue("Indirizzo").ToString & ":" & prof.GetValue("portaHTTP").ToString
        ' Each profile change resets the polling interval to 1000 ms.
        txtmillsec.Text = 1000
    End Sub

#Region "MuoviForm"
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseDown
        ' Al click del tasto sinistro del mouse abilito lo spostamento e salvo la posizione corrente.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The grab point is stored relative to the title label, which moves with the form.
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseMove
        ' Se è abilitato lo spostamento sposto il form
        If MoveForm Then
            ' The form moves by how far the mouse has moved from the grab point: grabbed at (10,5)
            ' and now at (14,8), it moves by (4,3). The label moves with it, so the next offset is
            ' again measured from the same point.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseUp
        ' Resetto la variabile per il movimento e visualizzo nuovamente il cursore del mouse
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

    Private Sub frmAnalizer_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray frame around the client area on each repaint.
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, System.Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        ' Stops the tone first, because a background loop would go on playing after the form is
        ' disposed.
        My.Computer.Audio.Stop()
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        ' Same shutdown steps as bt_close_Click: stop the tone, reset the cursor, clear Tag and
        ' dispose.
        My.Computer.Audio.Stop()
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub lblProfilo_Click(sender As System.Object, e As System.EventArgs) Handles lblProfilo.Click

    End Sub

    Private Sub btAudio_Click(sender As Object, e As System.EventArgs) Handles btAudio.Click
        ' ImageIndex is the toggle state: 1 is off and 0 is on. Timer1_Tick applies the change on
        ' its next tick.
        If btAudio.ImageIndex = 1 Then
            btAudio.ImageIndex = 0
            sound = True
        Else
            btAudio.ImageIndex = 1
            sound = False
        End If
    End Sub
End Class
