Imports Microsoft.Win32
Public Class frmCaricaFTP

    ''' <summary>
    ''' Set before the load button is pressed. When True, only the working (w_) tables are refilled.
    ''' The service tables are neither cleared before the load nor replaced from the working copies
    ''' afterwards.
    ''' </summary>
    Public typeSoloBuffer As Boolean

    Dim currNode As String = Nothing


    Dim wpath As String = ""

    ''' <summary>
    ''' Root settings key, opened writable. Its subkey names are the selectable profiles. It also
    ''' holds the "Default" profile name and the proxy values shared by every profile.
    ''' </summary>
    Dim regKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Read-only handle to the selected profile's subkey. Each reopen closes the previous handle
    ''' first, and the Disposed handler closes the last one.
    ''' </summary>
    Dim prof As RegistryKey
    ''' <summary>
    ''' Set for the whole of btSalva_Click and reset in its Finally block. DisplayInfo pumps
    ''' messages mid-load, so both close buttons check this flag and ignore clicks until the load
    ''' ends.
    ''' </summary>
    Dim inCaricamento As Boolean

    ''' <summary>
    ''' Fills the profile list from the subkey names and preselects the one stored under "Default".
    ''' </summary>
    Private Sub frmCaricaFTP_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim appsleft() As String
        ' GetSubKeyNames returns an empty array, not Nothing, when there are no profiles, so the
        ' Length test below is valid.
        appsleft = regKey.GetSubKeyNames
        cbProfilo.DataSource = appsleft
        ' Found ignoring case: Mono lists the profile subkeys in lower case.
        cbProfilo.SelectedIndex = cbProfilo.FindStringExact(CStr(regKey.GetValue("Default")))

        ' With no profiles nothing can be loaded, so the load button is disabled and prof stays
        ' unopened.
        If appsleft.Length = 0 Then

            btSalva.Enabled = False
            Exit Sub
        End If

        ' Binding the list and setting SelectedIndex can already have run
        ' cbProfilo_SelectedIndexChanged and opened prof. Closing first keeps only one open
        ' handle.
        If prof IsNot Nothing Then prof.Close()
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)


    End Sub

    ''' <summary>
    ''' Keeps prof pointing at whichever profile is currently chosen, so btSalva_Click reads that
    ''' profile's values.
    ''' </summary>
    Private Sub cbProfilo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProfilo.SelectedIndexChanged

        If prof IsNot Nothing Then prof.Close()
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)

    End Sub

    ''' <summary>
    ''' Releases the last profile handle. The form is disposed on every exit path: both close
    ''' buttons, a failed reader, and the end of a load.
    ''' </summary>
    Private Sub frmCaricaFTP_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If prof IsNot Nothing Then prof.Close()
    End Sub


    ''' <summary>
    ''' Appends one line to the log box and scrolls to it. DoEvents lets the text repaint while the
    ''' long FTP calls block the UI thread, but it also lets queued clicks run. The inCaricamento
    ''' guard covers that case.
    ''' </summary>
    Public Sub DisplayInfo(testo As String)

        txtMessaggio.AppendText(testo & vbLf)

        txtMessaggio.ScrollToCaret()

        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Tag carries the outcome for whoever opened the form: "OFF" here, Nothing from bt_close, and
    ''' the SettingType value after a successful load.
    ''' </summary>
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click

        If inCaricamento Then Exit Sub
        Me.Cursor = Cursors.Default
        Me.Tag = "OFF"
        Me.Dispose()

    End Sub


    Public Sub New()

        InitializeComponent()
        ' Labels are translated before ImpostaFont runs over the form's controls.
        Call ImpostaLingua()
        Call ImpostaFont(Me)

    End Sub

    Public Sub ImpostaLingua()
        ' With an empty language code the designer texts are kept unchanged.
        If s_Lingua <> "" Then

            lblProfilo.Text = CercaTraduzione("profilo", s_Lingua)
            btSalva.Text = CercaTraduzione("carica", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            lblTesto.Text = CercaTraduzione("leggidecoder", s_Lingua)
        End If
    End Sub


    ''' <summary>
    ''' Downloads the selected profile's channel-list files over FTP into a fresh Temp folder, then
    ''' parses them into the shared tables. The branch taken depends on the profile's CodSettings
    ''' value. Every early Exit Sub still passes through Finally, which clears inCaricamento.
    ''' </summary>
    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click

        inCaricamento = True
        Try
        ' These globals are updated before any check, so they already name the chosen profile even
        ' if the load stops early.
        s_Setting_Corrente = prof.GetValue("CodSettings")

        nomefileAperto = cbProfilo.SelectedItem


        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Temp sits under the application folder and has a trailing separator. This lets the file
        ' names below be appended by plain concatenation.
        Dim tempdir = Application.StartupPath & "\Temp" & "\"

        txtMessaggio.Clear()

        ' The folder is wiped and recreated on each load, so the readers only see files from this
        ' download. Userbouquet files left over from an earlier profile cannot be picked up.
        If IO.Directory.Exists(tempdir) Then

            IO.Directory.Delete(tempdir, True)
        End If

        IO.Directory.CreateDirectory(tempdir)

        Dim myInet As New ftp

        ' The checks go from cheapest to costliest: any internet connection, then a well-formed
        ' address, then a ping of the profile's host. Each failure logs a message and stops before
        ' any FTP work.
        If Not myInet.ConnessioneInternet Then

            Call DisplayInfo(msg024)
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        Dim pt As New PingTest


        If Not pt.IsAddressValid(prof.GetValue("Indirizzo").ToString) Then

            Call DisplayInfo(msg023)
            Me.Cursor = Cursors.Default
            Exit Sub

        End If


        If Not My.Computer.Network.Ping(prof.GetValue("Indirizzo").ToString) Then

            Call DisplayInfo(msg022)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim blah As New ftp

        ' Host, user, password, port and passive flag come from the profile subkey. The three
        ' proxy values come from the root key, so all profiles share them.
        If blah.OpenFTP(prof.GetValue("Indirizzo").ToString,
            prof.GetValue("User").ToString,
            prof.GetValue("Password").ToString,
            prof.GetValue("PortaFTP"),
            prof.GetValue("FTPPassivo"),
            regKey.GetValue("urlProxy"),
            regKey.GetValue("userProxy"),
            regKey.GetValue("passwordProxy")) Then

            Call DisplayInfo("open connection ok" & vbCrLf)

        Else

            ' On a failed open the error text is logged and the connection is closed before
            ' leaving.
            Call DisplayInfo(blah.Errore)
            blah.CloseFTP()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The three format branches are separate If blocks, not ElseIf. Only the block whose
        ' SettingType equals CodSettings runs. If none matches, execution falls through to the
        ' final Dispose.
        If prof.GetValue("CodSettings") = SettingType.Enigma2_V4 Then
            'se ci sono impianti a pay tv o componenti criptate non farlo.

            If Not blah.isSystemOK(prof.GetValue("Dir2").ToString) Then

                ' When isSystemOK returns False, a modal warning is shown and nothing is
                ' downloaded. The connection is closed and the form stays open.
                Dim msg As New frmMessageBox("Display", messageIcon.Warning, msg020)
                msg.ShowDialog()
                Call Me.Refresh()

                blah.CloseFTP()
                Me.Cursor = Cursors.Default

                Exit Sub


            End If


            ' satellites.xml comes from Dir1 and is optional: a failed download is neither logged
            ' nor stops the load. The Dir2 files that follow are required.
            If blah.ReadFTP(prof.GetValue("Dir1").ToString & "/" & "satellites.xml", tempdir & "satellites.xml") Then

                Call DisplayInfo("satellites.xml")

            End If

            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "lamedb", tempdir & "lamedb") Then

                Call DisplayInfo("lamedb")

            Else

                Call DisplayInfo(blah.Errore & " lamedb")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If


            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "bouquets.tv", tempdir & "bouquets.tv") Then

                Call DisplayInfo("bouquets.tv")

            Else

                Call DisplayInfo(blah.Errore & " - bouquets.tv")
                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            'carico tutti gli userbouquet.tv
            For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(tempdir, "bouquets.tv"))

                ' Each #SERVICE line is cut from the first "userbouquet" to the end of the last
                ' ".tv". For a line containing "userbouquet.favourites.tv", the gap is 22
                ' characters, giving a length of 22 + 3 = 25, which is exactly that file name.
                If line.StartsWith("#SERVICE") Then

                    Dim startsAt As Integer = line.IndexOf("userbouquet")
                    Dim endsAt As Integer = line.LastIndexOf(".tv")

                    ' Lines without both markers are skipped. A userbouquet that fails to download
                    ' is only logged, and the loop goes on with the next one.
                    If endsAt <> -1 And startsAt <> -1 Then

                        Dim userbouquet As String = line.Substring(startsAt, endsAt - startsAt + 3)

                        If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & userbouquet, tempdir & userbouquet) Then

                            Call DisplayInfo(userbouquet)

                        Else

                            Call DisplayInfo(blah.Errore & " " & userbouquet)

                        End If

                    End If
                End If
            Next

            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "bouquets.radio", tempdir & "bouquets.radio") Then

                Call DisplayInfo("bouquets.radio")

            Else
                Call DisplayInfo(blah.Errore & " bouquets.radio")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            ' Same extraction as for bouquets.tv, but against ".radio", which is why 6 is added
            ' instead of 3.
            For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(tempdir, "bouquets.radio"))

                If line.StartsWith("#SERVICE") Then

                    Dim startsAt As Integer = line.IndexOf("userbouquet")
                    Dim endsAt As Integer = line.LastIndexOf(".radio")

                    If endsAt <> -1 And startsAt <> -1 Then

                        Dim userbouquet As String = line.Substring(startsAt, endsAt - startsAt + 6)

                        If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & userbouquet, tempdir & userbouquet) Then

                            Call DisplayInfo(userbouquet)

                        Else

                            Call DisplayInfo(blah.Errore & " " & userbouquet)

                        End If

                    End If
                End If
            Next

            'Carico blacklist
            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "blacklist", tempdir & "blacklist") Then

                Call DisplayInfo("blacklist")

            Else

                Call DisplayInfo(blah.Errore & " blacklist")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            ' All files are local now, so the FTP connection is closed before the slower parsing
            ' starts.
            Me.Cursor = Cursors.Default
            blah.CloseFTP()

            ' The buffer tables are always emptied. The service tables are emptied only for a full
            ' load, which pairs with the copy at the end of this branch.
            Call PulisciTabelleBuffer()
            If Not typeSoloBuffer Then Call PulisciTabelleServizio()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Six steps follow, each adding one increment, so the bar fills exactly: four readers,
            ' the conversion, and the layout.
            tsProgressBar1.Maximum = 6
            lblinfo.Text = "ReadSatellite"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            ' Each reader returns False on failure. The form is then disposed without setting Tag,
            ' and the later steps are skipped.
            If Not ReadSatelite(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadLameDB"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            ' "V4" selects the lamedb format that ReadLameDB parses. The V5 branch passes "V5"
            ' with lamedb5.
            If Not ReadLameDB("V4", CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadBlacklist"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadBlacklist(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadBouquets"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadBouquets(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "Covert to generic"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            ' E2_to_Generic fills the generic channel, favourites and satellite lists from the
            ' Enigma2 tables just read.
            E2_to_Generic("V4")

            lblinfo.Text = "Layout"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Me.Cursor = System.Windows.Forms.Cursors.Default

            If Not typeSoloBuffer Then


                ' For a full load, each service table becomes a new list holding the working
                ' table's elements. Adding or removing items in a w_ list afterwards does not
                ' change the tb_ list.
                tb_E2_Satelliti = New List(Of E2_Satelliti)(w_tb_E2_Satelliti)
                tb_E2_Trasponder = New List(Of E2_Trasponder)(w_tb_E2_Trasponder)
                tb_E2_Preferiti = New List(Of E2_Preferiti)(w_tb_E2_preferiti)
                tb_E2_Service = New List(Of E2_Service)(w_tb_E2_Service)
                tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

            End If

            ' Runs in both modes, once the working tables hold the freshly parsed data.
            eSettings.CaricaGrigliaCanali()
            Me.Tag = SettingType.Enigma2_V4
        End If

        ' Same sequence as the V4 branch, except that the required service file is lamedb5 and the
        ' readers receive "V5".
        If prof.GetValue("CodSettings") = SettingType.Enigma2_V5 Then

            'se ci sono impianti a pay tv o componenti criptate non farlo.
            If Not blah.isSystemOK(prof.GetValue("Dir2").ToString) Then

                Dim msg As New frmMessageBox("Display", messageIcon.Warning, msg020)
                msg.ShowDialog()
                Call Me.Refresh()

                blah.CloseFTP()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '#####   SATELLITES
            If blah.ReadFTP(prof.GetValue("Dir1").ToString & "/" & "satellites.xml", tempdir & "satellites.xml") Then

                Call DisplayInfo("satellites.xml")

            End If

            '#####   LAMEDB5
            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "lamedb5", tempdir & "lamedb5") Then

                Call DisplayInfo("lamedb5")

            Else

                Call DisplayInfo(blah.Errore & " lamedb5")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If


            '#####   BOUQUETS.TV
            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "bouquets.tv", tempdir & "bouquets.tv") Then

                Call DisplayInfo("bouquets.tv")

            Else

                Call DisplayInfo(blah.Errore & " - bouquets.tv")
                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub

            End If

            'carico tutti gli userbouquet.tv
            For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(tempdir, "bouquets.tv"))

                If line.StartsWith("#SERVICE") Then

                    Dim startsAt As Integer = line.IndexOf("userbouquet")
                    Dim endsAt As Integer = line.LastIndexOf(".tv")

                    If endsAt <> -1 And startsAt <> -1 Then

                        ' Same cut as in the V4 branch: from "userbouquet" through the last ".tv",
                        ' with 3 added to keep the extension.
                        Dim userbouquet As String = line.Substring(startsAt, endsAt - startsAt + 3)

                        If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & userbouquet, tempdir & userbouquet) Then

                            Call DisplayInfo(userbouquet)

                        Else

                            Call DisplayInfo(blah.Errore & " " & userbouquet)
                        End If

                    End If
                End If
            Next


            '#####  Userbouquets.radio
            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "bouquets.radio", tempdir & "bouquets.radio") Then

                Call DisplayInfo("bouquets.radio")

            Else

                Call DisplayInfo(blah.Errore & " bouquets.radio")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub

            End If

            For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(tempdir, "bouquets.radio"))

                If line.StartsWith("#SERVICE") Then

                    Dim startsAt As Integer = line.IndexOf("userbouquet")
                    Dim endsAt As Integer = line.LastIndexOf(".radio")

                    If endsAt <> -1 And startsAt <> -1 Then

                        ' Adding 6 keeps the ".radio" extension in the extracted file name.
                        Dim userbouquet As String = line.Substring(startsAt, endsAt - startsAt + 6)

                        If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & userbouquet, tempdir & userbouquet) Then

                            Call DisplayInfo(userbouquet)

                        Else

                            Call DisplayInfo(blah.Errore & " " & userbouquet)

                        End If

                    End If
                End If
            Next


            '######   BLACKLIST
            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "blacklist", tempdir & "blacklist") Then

                Call DisplayInfo("blacklist")

            Else

                Call DisplayInfo(blah.Errore & " blacklist")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub

            End If

            Me.Cursor = Cursors.Default
            blah.CloseFTP()

            Call PulisciTabelleBuffer()
            If Not typeSoloBuffer Then Call PulisciTabelleServizio()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Six increments follow, matching this maximum.
            tsProgressBar1.Maximum = 6
            lblinfo.Text = "ReadSatellite"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadSatelite(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadLameDB5"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadLameDB("V5", CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadBlacklist"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadBlacklist(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "ReadBouquets"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            If Not ReadBouquets(CStr(tempdir)) Then
                Me.Dispose()
                Exit Sub
            End If

            lblinfo.Text = "Covert to generic"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            E2_to_Generic("V5")

            lblinfo.Text = "Layout"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' A buffer-only load leaves the tb_ tables untouched.
            If Not typeSoloBuffer Then

                tb_E2_Satelliti = New List(Of E2_Satelliti)(w_tb_E2_Satelliti)
                tb_E2_Trasponder = New List(Of E2_Trasponder)(w_tb_E2_Trasponder)
                tb_E2_Preferiti = New List(Of E2_Preferiti)(w_tb_E2_preferiti)
                tb_E2_Service = New List(Of E2_Service)(w_tb_E2_Service)
                tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

            End If

            eSettings.CaricaGrigliaCanali()
            Me.Tag = SettingType.Enigma2_V5
        End If

        ' Neutrino profiles use XML files. The three from Dir1 (satellites, terrestrial, webtv)
        ' are optional. The three from Dir2 (ubouquets, bouquets, services) are each required.
        If prof.GetValue("CodSettings") = SettingType.NeutrinoAPI4 Then


            If Not blah.isSystemOK(prof.GetValue("Dir2").ToString) Then

                Dim msg As New frmMessageBox("Display", messageIcon.Warning, msg020)
                msg.ShowDialog()

                blah.CloseFTP()
                Call Me.Refresh()

                Me.Cursor = Cursors.Default
                Exit Sub

            End If


            If blah.ReadFTP(prof.GetValue("Dir1").ToString & "/" & "satellites.xml", tempdir & "satellites.xml") Then

                Call DisplayInfo("satellites.xml")

            End If

            If blah.ReadFTP(prof.GetValue("Dir1").ToString & "/" & "terrestrial.xml", tempdir & "terrestrial.xml") Then

                Call DisplayInfo("terrestrial.xml")

            End If

            If blah.ReadFTP(prof.GetValue("Dir1").ToString & "/" & "webtv.xml", tempdir & "webtv.xml") Then

                Call DisplayInfo("webtv.xml")

            End If

            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "ubouquets.xml", tempdir & "ubouquets.xml") Then

                Call DisplayInfo("ubouquets.xml")

            Else

                Call DisplayInfo(blah.Errore & " ubouquets.xml")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "bouquets.xml", tempdir & "bouquets.xml") Then

                Call DisplayInfo("bouquets.xml")

            Else

                Call DisplayInfo(blah.Errore & " bouquets.xml")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            If blah.ReadFTP(prof.GetValue("Dir2").ToString & "/" & "services.xml", tempdir & "services.xml") Then

                Call DisplayInfo("services.xml")

            Else

                Call DisplayInfo(blah.Errore & " services.xml")

                Me.Cursor = Cursors.Default
                blah.CloseFTP()
                Exit Sub
            End If

            Me.Cursor = Cursors.Default
            blah.CloseFTP()

            Call PulisciTabelleBuffer()
            If Not typeSoloBuffer Then Call PulisciTabelleServizio()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Seven steps follow here, six readers plus the conversion, so the maximum is 7 rather
            ' than 6.
            tsProgressBar1.Maximum = 7
            lblinfo.Text = "ReadSatellites"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            ' Unlike the Enigma2 readers, these calls return nothing, so the sequence always runs
            ' to the end.
            Call ReadSatellitesNeutrino(CStr(tempdir))

            lblinfo.Text = "ReadTerrestrial"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Call ReadTerrestrialNeutrino(CStr(tempdir))

            lblinfo.Text = "ReadServices"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Call ReadServicesNeutrino(CStr(tempdir))

            lblinfo.Text = "ReaduBouquets"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Call ReaduBouquetsNeutrino(CStr(tempdir))

            lblinfo.Text = "ReadBouquets"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Call ReadBouquetsNeutrino(CStr(tempdir))

            lblinfo.Text = "ReadWebTV"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            Call ReadWebTVNeutrino(CStr(tempdir))


            lblinfo.Text = "Covert to generic"
            tsProgressBar1.Increment(1)
            'Update UI.
            System.Windows.Forms.Application.DoEvents()

            ' NeutrinoHD_to_Generic builds the shared generic lists from the Neutrino tables read
            ' above.
            Call NeutrinoHD_to_Generic()

            Me.Cursor = System.Windows.Forms.Cursors.Default


            If Not typeSoloBuffer Then

                ' A full load copies the five Neutrino tables and the three generic lists into
                ' their service counterparts.
                tb_NeutrinoHD_Bouquets = New List(Of NeutrinoHD_Bouquets)(w_tb_NeutrinoHD_Bouquets)
                tb_NeutrinoHD_Satellites = New List(Of NeutrinoHD_Satellites)(w_tb_NeutrinoHD_Satellites)
                tb_NeutrinoHD_Services = New List(Of NeutrinoHD_Services)(w_tb_NeutrinoHD_Services)
                tb_NeutrinoHD_uBouquets = New List(Of NeutrinoHD_uBouquets)(w_tb_NeutrinoHD_uBouquets)
                tb_NeutrinoHD_webtv = New List(Of NeutrinoHD_webtv)(w_tb_NeutrinoHD_webtv)

                tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

            End If

            eSettings.CaricaGrigliaCanali()
            Me.Tag = SettingType.NeutrinoAPI4
        End If

        ' Reached after any of the branches finishes, or when no branch matched. The form closes
        ' itself and leaves the result in Tag.
        Me.Dispose()

        Finally
            ' Cleared even on an exception or an early exit, so the close buttons work again.
            inCaricamento = False
        End Try

    End Sub

#Region "moveForm"

    'WHEN THE MOUSE BUTTON IS PRESSED SET THE VALUE TO TRUE, 
    'AND RECORD THE LOCATION OF THE MOUSE CURSOR
    Public MoveForm As Boolean
    ''' <summary>
    ''' Cursor position within lblTesto when the left button went down, used as the drag anchor.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' Pressing the left button on lblTesto starts dragging the form.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown


        If e.Button = MouseButtons.Left Then

            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location

        End If

    End Sub

    ''' <summary>
    ''' e.Location is relative to the label, which moves with the form, so the difference from the
    ''' anchor is the distance to move. For example, grabbing at (10,5) and moving to (14,8) moves
    ''' the form by (4,3).
    ''' </summary>
    Public Sub MoveForm_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove

        If MoveForm Then

            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)

        End If

    End Sub

    ''' <summary>
    ''' Releasing the left button ends the drag. Other buttons leave MoveForm as it is.
    ''' </summary>
    Public Sub MoveForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp

        If e.Button = MouseButtons.Left Then

            MoveForm = False

            Me.Cursor = Cursors.Default

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Draws a gray solid line around the client area on each repaint.
    ''' </summary>
    Private Sub frmCaricaFTP_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)

    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        If inCaricamento Then Exit Sub
        Me.Cursor = Cursors.Default
        ' Closing here leaves Tag as Nothing, which differs from the "OFF" that btChiudi sets.
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub frmbase_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


End Class
