' Event handlers for the eSettings main form's menus, toolbar and channel-list context menu. The
' top menu buttons switch which of four panels is visible and highlight the active button. File,
' toolbar, Tools, Configure and Help items each open a modal form, and some then refresh
' lblFileCaricato from nomefileAperto once the dialog has closed. The channel-list handlers edit
' tb_ListaCanaliGenerali, and tb_ListaPreferiti on delete, for the selected rows, then rebuild the
' grid through cbSatelliti_SelectedIndexChanged or CaricaGrigliaCanali. The export handler writes
' every channel as a semicolon-separated text row.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic

Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

#Region "MENU"

    ''' <summary>
    ''' One handler serves all four top menu buttons and matches on the sender's Name, read
    ''' late-bound, so renaming a button in the designer silently breaks its branch. Each branch
    ''' makes exactly one panel visible and gives exactly one button color_select, while the other
    ''' three get color_base. The names are distinct, so at most one of the four If blocks runs. A
    ''' sender whose name matches none of them leaves panels and colours unchanged.
    ''' </summary>
    Private Sub btFile_Click(sender As Object, e As EventArgs) Handles MenuStrip1_File.Click, MenuStrip1_Strumenti.Click, MenuStrip1_Configura.Click, MenuStrip1_Help.Click
        If sender.name = "MenuStrip1_File" Then
            panel_file.Visible = True
            panel_Tools.Visible = False
            panel_Help.Visible = False
            panel_Configure.Visible = False
            MenuStrip1_File.BackColor = color_select
            MenuStrip1_Strumenti.BackColor = color_base
            MenuStrip1_Configura.BackColor = color_base
            MenuStrip1_Help.BackColor = color_base
        End If
        If sender.name = "MenuStrip1_Strumenti" Then
            panel_file.Visible = False
            panel_Tools.Visible = True
            panel_Help.Visible = False
            panel_Configure.Visible = False
            MenuStrip1_File.BackColor = color_base
            MenuStrip1_Strumenti.BackColor = color_select
            MenuStrip1_Configura.BackColor = color_base
            MenuStrip1_Help.BackColor = color_base
        End If
        If sender.name = "MenuStrip1_Configura" Then
            panel_file.Visible = False
            panel_Tools.Visible = False
            panel_Help.Visible = False
            panel_Configure.Visible = True
            MenuStrip1_File.BackColor = color_base
            MenuStrip1_Strumenti.BackColor = color_base
            MenuStrip1_Configura.BackColor = color_select
            MenuStrip1_Help.BackColor = color_base
        End If
        If sender.name = "MenuStrip1_Help" Then
            panel_file.Visible = False
            panel_Tools.Visible = False
            panel_Help.Visible = True
            panel_Configure.Visible = False
            MenuStrip1_File.BackColor = color_base
            MenuStrip1_Strumenti.BackColor = color_base
            MenuStrip1_Configura.BackColor = color_base
            MenuStrip1_Help.BackColor = color_select
        End If

    End Sub
#End Region

#Region "MENU FILE"
    ''' <summary>
    ''' typeSoloBuffer is set to False before the dialog opens. nomefileAperto is read only after
    ''' ShowDialog returns, so the label shows whatever value the load dialog left there, including
    ''' the previous name if the user cancelled.
    ''' </summary>
    Private Sub MenuStrip1_File_LeggiDaFile_Click(sender As Object, e As EventArgs) Handles MenuStrip1_File_LeggiDaFile.Click
        Dim f As New frmCaricaFile
        f.typeSoloBuffer = False
        f.ShowDialog()
        lblFileCaricato.Text = nomefileAperto
    End Sub

    ''' <summary>
    ''' The save dialog signals success through its Tag, which holds the ID of a wtb_TipoSistema
    ''' entry. A Tag of Nothing means no message is shown.
    ''' </summary>
    Private Sub MenuStrip1_File_ScriviSuFile_Click(sender As Object, e As EventArgs) Handles MenuStrip1_File_ScriviSuFile.Click
        Dim frmSalva As New frmSalvaFile
        frmSalva.ShowDialog()
        If frmSalva.Tag <> Nothing Then
            'text message
            Dim f As New frmMessageBox("Display", messageIcon.info, Replace(msg027, "XXX", wtb_TipoSistema.First(Function(x) x.ID = frmSalva.Tag).Descrizione))
            f.ShowDialog()
            Me.Refresh()
            frmSalva = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same as the toolbar's ToDecoder button: opens the FTP save dialog with no follow-up in this
    ''' form.
    ''' </summary>
    Private Sub MenuStrip1_File_ScriviSuDecoder_Click(sender As Object, e As EventArgs) Handles MenuStrip1_File_ScriviSuDecoder.Click
        Dim f As New frmSalvaFTP
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Mirrors the file load above but reads over FTP. The label is again refreshed from
    ''' nomefileAperto after the dialog closes.
    ''' </summary>
    Private Sub MenuStrip1_File_LeggiDaDecoder_Click(sender As Object, e As EventArgs) Handles MenuStrip1_File_LeggiDaDecoder.Click
        Dim f As New frmCaricaFTP
        f.typeSoloBuffer = False
        f.ShowDialog()
        lblFileCaricato.Text = nomefileAperto
    End Sub
#End Region

#Region "MENU TOOLs"
    Private Sub MenuStrip1_Strumenti_Dati_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Dati.Click
        Dim f As New frmTabelle
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The label is set to " Internet" however the import dialog was closed, even when nothing was
    ''' imported.
    ''' </summary>
    Private Sub MenuStrip1_Strumenti_Import_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Import.Click
        Dim f As New frmImportInternet
        f.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so Dispose
        ' releases it here before the main form repaints.
        f.Dispose()
        Me.Refresh()
        lblFileCaricato.Text = " Internet"
    End Sub

    ''' <summary>
    ''' Opens the file comparison form, then disposes it and repaints. Nothing in this form's data
    ''' or labels is updated afterwards.
    ''' </summary>
    Private Sub MenuStrip1_Strumenti_Confronta_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Confronta.Click
        Dim f As New frmConfrontaFile
        f.ShowDialog()
        f.Dispose()
        Me.Refresh()
    End Sub

    Private Sub MenuStrip1_Strumenti_Statistica_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Statistica.Click
        Dim f As New frmStatistiche
        f.ShowDialog()
    End Sub

    Private Sub MenuStrip1_Strumenti_GestioneSatellite_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_GestioneSatellite.Click
        Dim f As New frmModifcaSatellite
        f.ShowDialog()
    End Sub

    Private Sub MenuStrip1_Strumenti_Telnet_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Telnet.Click
        Dim f As New frmConsoleTelnet
        f.ShowDialog()
    End Sub

    Private Sub MenuStrip1_Strumenti_Analizer_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_Analizer.Click
        Dim f As New frmAnalizer
        f.ShowDialog()
    End Sub

    Private Sub MenuStrip1_Strumenti_FTP_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Strumenti_FTP.Click
        Dim f As New frmEditorFTP
        f.ShowDialog()
    End Sub
#End Region

#Region "MENU CONFIGURA"
    Private Sub MenuStrip1_Configura_Profili_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Configura_Profili.Click
        Dim f As New frmConfigura
        f.ShowDialog()
    End Sub
#End Region

#Region "MENU HELP"
    Private Sub MenuStrip1_Help_Info_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Help_Info.Click
        Dim f As New frmInfo
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The guide is not written: Guida says so (msg042).
    ''' </summary>
    Private Sub MenuStrip1_Help_Guida_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Help_Guida.Click
        Dim f As New frmMessageBox("Display", messageIcon.info, msg042)
        f.ShowDialog()
    End Sub

    Private Sub MenuStrip1_Help_Aggiorna_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Help_Aggiorna.Click
        ' The update check runs on the main form by calling InizializzaConnessioni with True. No
        ' dialog is opened here.
        InizializzaConnessioni(True)
    End Sub

    Private Sub MenuStrip1_Help_NoteVersione_Click(sender As Object, e As EventArgs) Handles MenuStrip1_Help_NoteVersione.Click
        Dim f As New frmNoteVersione
        f.ShowDialog()
        f.Dispose()
    End Sub

#End Region

#Region "MENU Toolbar"

    ''' <summary>
    ''' The toolbar buttons duplicate the File menu items, and each runs the same steps as its menu
    ''' counterpart. A change to one path usually needs the same change in the other.
    ''' </summary>
    Private Sub MenuTool_Open_Click(sender As Object, e As EventArgs) Handles MenuTool_Open.Click
        Dim f As New frmCaricaFile
        f.typeSoloBuffer = False
        f.ShowDialog()
        lblFileCaricato.Text = nomefileAperto
    End Sub

    Private Sub MenuTool_Salva_Click(sender As Object, e As EventArgs) Handles MenuTool_Salva.Click
        Dim frmSalva As New frmSalvaFile
        frmSalva.ShowDialog()
        ' Same Tag contract as the File menu's save handler: a non-Nothing Tag must match a
        ' wtb_TipoSistema ID, or First throws.
        If frmSalva.Tag <> Nothing Then
            'text message
            Dim f As New frmMessageBox("Display", messageIcon.info, Replace(msg027, "XXX", wtb_TipoSistema.First(Function(x) x.ID = frmSalva.Tag).Descrizione))
            f.ShowDialog()
            Me.Refresh()
            frmSalva = Nothing
        End If
    End Sub

    Private Sub MenuTool_FromDecoder_Click(sender As Object, e As EventArgs) Handles MenuTool_FromDecoder.Click
        Dim f As New frmCaricaFTP
        f.typeSoloBuffer = False
        f.ShowDialog()
        lblFileCaricato.Text = nomefileAperto

    End Sub

    Private Sub MenuTool_ToDecoder_Click(sender As Object, e As EventArgs) Handles MenuTool_ToDecoder.Click
        Dim f As New frmSalvaFTP
        f.ShowDialog()
    End Sub
#End Region

#Region "ListaCanali "

    ''' <summary>
    ''' Runs both from the context-menu item and from a double-click on the grid, and does nothing
    ''' when no row is selected. The selected row object goes to the edit form. Afterwards the
    ''' channel selection is reset to the first row, the grid is rebuilt for the current satellite,
    ''' and the bouquet selection is restored from pos_ListaBouquet.
    ''' </summary>
    Private Sub cmsListaCanali_ModificaCanale_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_ModificaCanale.Click, OlvListaCanali.DoubleClick
        If OlvListaCanali.SelectedObject Is Nothing Then Exit Sub
        Dim f As New frmModificaCanale
        f.rigaCanale = OlvListaCanali.SelectedObject
        f.ShowDialog()
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
    End Sub

    Private Sub cmsListaCanali_CancellaCanale_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_CancellaCanale.Click
        ' A confirmation dialog asks first, and deletion runs only when its Risposta is True.
        Dim f As New frmMessageBox("input", messageIcon.info, msg006)
        f.ShowDialog()
        Me.Refresh()
        If f.Risposta = True Then
            ' DoEvents lets the form repaint after the dialog closes, before the wait cursor is
            ' shown and the loop runs.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' For each selected id, every channel with that id is removed from the general list,
            ' along with every favourite entry whose idChannel matches. Removing favourites too
            ' keeps the lists from keeping references to deleted channels.
            For Each row In OlvListaCanali.SelectedObjects
                Dim Search As Integer = row.id
                tb_ListaCanaliGenerali.RemoveAll(Function(x) x.id = Search)
                tb_ListaPreferiti.RemoveAll(Function(x) x.idChannel = Search)
            Next
            ' The count is read after the data removal but before the grid is rebuilt, so it still
            ' equals the number of rows the user had selected. For example, 3 selected rows give
            ' msg007 with XXX replaced by "3".
            Dim cont = OlvListaCanali.SelectedObjects.Count
            ' Unlike the lock, skip and encryption handlers, this one restores the bouquet
            ' selection before rebuilding the channel grid rather than after.
            olvListaBouquet.SelectedIndex = pos_ListaBouquet
            OlvListaCanali.SelectedIndex = 0
            cbSatelliti_SelectedIndexChanged(sender, e)
            Me.Cursor = Cursors.Default
            Dim f2 As New frmMessageBox("display", messageIcon.info, Replace(msg007, "XXX", cont.ToString))
            f2.ShowDialog()
            Me.Refresh()
        End If
    End Sub

    Private Sub cmsListaCanali_CancellaSatellite_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_CancellaSatellite.Click
        Dim f As New frmCancellaSatellite
        f.ShowDialog()
        ' The grid is reloaded whether or not the satellite dialog deleted anything.
        CaricaGrigliaCanali()
    End Sub

    ''' <summary>
    ''' Sets lock on each selected channel, then rebuilds the grid in the same order as the edit
    ''' handler. Find returns only the first channel with a given id, so a duplicated id updates one
    ''' entry. An id absent from tb_ListaCanaliGenerali makes Find return Nothing, and the
    ''' assignment then throws NullReferenceException.
    ''' </summary>
    Private Sub cmsListaCanali_Blocca_Attiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Blocca_Attiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).lock = True
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears lock on each selected channel, with the same Find behaviour and grid rebuild as the
    ''' lock handler above.
    ''' </summary>
    Private Sub cmsListaCanali_Blocca_Disattiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Blocca_Disattiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).lock = False
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets skip on each selected channel, with the same Find behaviour and grid rebuild as the
    ''' lock handlers.
    ''' </summary>
    Private Sub cmsListaCanali_Nascondi_Attiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Nascondi_Attiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).skip = True
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears skip on each selected channel, with the same Find behaviour and grid rebuild as the
    ''' lock handlers.
    ''' </summary>
    Private Sub cmsListaCanali_Nascondi_Disattiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Nascondi_Disattiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).skip = False
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets criptato on each selected channel, with the same Find behaviour and grid rebuild as the
    ''' lock handlers.
    ''' </summary>
    Private Sub cmsListaCanali_Criptato_Attiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Criptato_Attiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).criptato = True
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears criptato on each selected channel, with the same Find behaviour and grid rebuild as
    ''' the lock handlers.
    ''' </summary>
    Private Sub cmsListaCanali_Criptato_Disattiva_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Criptato_Disattiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        For Each row In OlvListaCanali.SelectedObjects
            Dim Search As Integer = row.id
            tb_ListaCanaliGenerali.Find(Function(x) x.id = Search).criptato = False
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The IPTV import dialog works on the shared channel data, so the grid is reloaded afterwards
    ''' to show any added channels.
    ''' </summary>
    Private Sub cmsListaCanali_ImportIPTV_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_ImportIPTV.Click
        Dim f As New frmImportIPTV
        f.ShowDialog()
        CaricaGrigliaCanali()
    End Sub

    ''' <summary>
    ''' Same as the import handler: the grid is reloaded after manual IPTV entry.
    ''' </summary>
    Private Sub cmsListaCanali_InputIPTV_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_InputIPTV.Click
        Dim f As New frmInputIPTV
        f.ShowDialog()
        CaricaGrigliaCanali()
    End Sub

    ''' <summary>
    ''' Plays the single selected channel. With no selection, or when ControllaPresenzaVLC reports
    ''' no player, it exits early, showing msg054 in the second case.
    ''' </summary>
    Private Sub cmsListaCanali_Streaming_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Streaming.Click
        Dim riga As ListaCanali = OlvListaCanali.SelectedObject
        If riga Is Nothing Then Exit Sub
        If ControllaPresenzaVLC() = False Then
            Dim f As New frmMessageBox("Display", messageIcon.info, msg054)
            f.ShowDialog()
            Exit Sub
        End If

        Dim frmplayer As New frmPlayerVideo
        ' An IPTV channel with a non-empty url streams that url directly. Any other channel,
        ' including an IPTV one with an empty url, gets a reference built by ReferencePicon from
        ' its type, SID, TID, NID, namespace and HD flag.
        If riga.url <> "" And riga.IPTV Then
            frmplayer.iptv = True
            frmplayer.urlStreaming = riga.url
        Else
            frmplayer.iptv = False
            frmplayer.urlStreaming = ReferencePicon(riga.typeCanale, riga.SID, riga.TID, riga.NID, riga.NameSpaces, riga.HD)
        End If
        frmplayer.nomeCanale = riga.NomeCanale
        frmplayer.ShowDialog()
        frmplayer = Nothing
    End Sub

    ''' <summary>
    ''' Writes every channel in tb_ListaCanaliGenerali, not only the ones shown or selected. The
    ''' output is plain text: a title line, a header line, then one semicolon-separated row per
    ''' channel, each ending with a trailing ';'.
    ''' </summary>
    Private Sub cmsListaCanali_EsportaDati_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_EsportaDati.Click
        Dim Str As String = ""

        Dim f As New SaveFileDialog
        f.Filter = "eSettings+-export (*.xls) |*.xls;"
        f.FileName = "export.xls"
        ' Any dialog result other than Cancel proceeds. The file is opened with append False, so
        ' an existing file with the same name is overwritten.
        If f.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Me.Cursor = Cursors.WaitCursor
            Dim nomeFile As String = f.FileName
            Dim ostream As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(nomeFile, False)
            ostream.WriteLine("eSettings+ - list channel ")
            'write
            Str = "typeCanale;"
            Str = Str & "NameSpaces ;"
            Str = Str & "NomeCanale ;"
            Str = Str & "Provider;"
            Str = Str & "NomeSatellite;"
            Str = Str & "TID;"
            Str = Str & "NID;"
            Str = Str & "SID;"
            Str = Str & "frequency;"
            Str = Str & "SymRate;"
            Str = Str & "Polarization;"
            Str = Str & "FEC;"
            Str = Str & "satPos;"
            Str = Str & "Inversion;"
            Str = Str & "StandardTrasm;"
            Str = Str & "TrasponderFlag;"
            Str = Str & "Modulation;"
            Str = Str & "RollOff;"
            Str = Str & "pilot;"
            Str = Str & "BandWidth;"
            Str = Str & "CodeRateHP;"
            Str = Str & "CodeRateLP;"
            Str = Str & "TrasmissionMode;"
            Str = Str & "GuardInterval;"
            Str = Str & "HierarchyInformation;"
            Str = Str & "MODD;"
            Str = Str & "TpFTAflag;"
            Str = Str & "VPID;"
            Str = Str & "PCRPID;"
            Str = Str & "AC3PID;"
            Str = Str & "PMTPID;"
            Str = Str & "VType;"
            Str = Str & "AudioChannel;"
            Str = Str & "AC3Delay;"
            Str = Str & "PCMDelay;"
            Str = Str & "SubtitlePD;"
            Str = Str & "TeletextPID;"
            Str = Str & "SFlags;"
            Str = Str & "ServiceNumber;"
            Str = Str & "Servicetype;"
            Str = Str & "Genere;"
            Str = Str & "Audio_num;"
            Str = Str & "Audio_pid;"
            Str = Str & "Audio_type;"
            Str = Str & "Audio_Lang;"
            Str = Str & "Decodifica;"
            Str = Str & "HD;"
            Str = Str & "4K;"
            Str = Str & "criptato;"
            Str = Str & "dati;"
            Str = Str & "blocked;"
            Str = Str & "lock;"
            Str = Str & "newServ;"
            Str = Str & "radio;"
            Str = Str & "IPTV;"
            Str = Str & "skip;"
            Str = Str & "tunerA;"
            Str = Str & "tunerB;"
            Str = Str & "TV;"
            Str = Str & "bNoSDT;"
            Str = Str & "bNoPMT;"
            Str = Str & "URL;"

            ostream.WriteLine(Str)
            For Each riga In tb_ListaCanaliGenerali
                Str = ""

                ' typeCanale 0 is written as TV and any other value as RADIO.
                Str = Str & If(riga.typeCanale = 0, "TV", "RADIO") & ";"
                Str = Str & riga.NameSpaces & ";"
                Str = Str & riga.NomeCanale & ";"
                Str = Str & riga.Provider & ";"
                Str = Str & riga.NomeSatellite & ";"
                Str = Str & riga.TID.ToString & ";"
                Str = Str & riga.NID.ToString & ";"
                Str = Str & riga.SID.ToString & ";"
                Str = Str & riga.frequency.ToString & ";"
                Str = Str & riga.SymRate.ToString & ";"
                Str = Str & riga.Polarization & ";"
                ' FEC is the only field written with a leading apostrophe. For example, a FEC of
                ' 3/4 appears as '3/4 in the file.
                Str = Str & "'" & riga.FEC & ";"
                Str = Str & riga.satPos.ToString & ";"
                Str = Str & riga.Inversion & ";"
                Str = Str & riga.StandardTrasm & ";"
                Str = Str & riga.TrasponderFlag.ToString & ";"
                Str = Str & riga.Modulation & ";"
                Str = Str & riga.RollOff & ";"
                Str = Str & riga.pilot & ";"
                Str = Str & riga.BandWidth & ";"
                Str = Str & riga.CodeRateHP & ";"
                Str = Str & riga.CodeRateLP & ";"
                Str = Str & riga.TrasmissionMode & ";"
                Str = Str & riga.GuardInterval & ";"
                Str = Str & riga.HierarchyInformation & ";"
                Str = Str & riga.MODD.ToString & ";"
                Str = Str & riga.TpFTAflag & ";"
                Str = Str & riga.VPID.ToString & ";"
                Str = Str & riga.PCRPID.ToString & ";"
                Str = Str & riga.AC3PID.ToString & ";"
                Str = Str & riga.PMTPID.ToString & ";"
                Str = Str & riga.VType & ";"
                Str = Str & riga.AudioChannel.ToString & ";"
                Str = Str & riga.AC3Delay.ToString & ";"
                Str = Str & riga.PCMDelay.ToString & ";"
                Str = Str & riga.SubtitlePD.ToString & ";"
                Str = Str & riga.TeletextPID.ToString & ";"
                Str = Str & riga.SFlags.ToString & ";"
                Str = Str & riga.ServiceNumber.ToString & ";"
                Str = Str & riga.Servicetype.ToString & ";"
                Str = Str & riga.Genere & ";"
                Str = Str & riga.Audio_num.ToString & ";"
                ' The audio PID, type and language fields may hold several values separated by
                ' ';'. Replacing each ';' with " - " keeps them in one column, so "101;102" is
                ' written as "101 - 102".
                Str = Str & Replace(riga.Audio_pid, ";", " - ") & ";"
                Str = Str & Replace(riga.Audio_type, ";", " - ") & ";"
                Str = Str & Replace(riga.Audio_Lang, ";", " - ") & ";"
                Str = Str & riga.decodifica.ToString & ";"
                Str = Str & riga.HD.ToString & ";"
                Str = Str & riga.u4K.ToString & ";"
                Str = Str & riga.criptato.ToString & ";"
                ' The dati column always holds "-" and is not taken from the channel.
                Str = Str & "-" & ";"
                Str = Str & riga.blocked.ToString & ";"
                Str = Str & riga.lock.ToString & ";"
                Str = Str & riga.newServ.ToString & ";"
                Str = Str & riga.radio.ToString & ";"
                Str = Str & riga.IPTV.ToString & ";"
                Str = Str & riga.skip.ToString & ";"
                Str = Str & riga.tunerA.ToString & ";"
                Str = Str & riga.tunerB.ToString & ";"
                Str = Str & riga.TV.ToString & ";"

                Str = Str & riga.bNoSDT.ToString & ";"
                Str = Str & riga.bNoPMT.ToString & ";"
                Str = Str & riga.url.ToString & ";"

                ostream.WriteLine(Str)

            Next
            ' The stream is closed before the confirmation message, so the file is complete by the
            ' time the user sees msg033.
            ostream.Close()
            Dim f21 As New frmMessageBox("Display", messageIcon.info, msg033)
            f21.ShowDialog()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Status-strip items 6 and 7 are shown one at a time: search shows 6 and hides 7, and the
    ''' filter does the reverse. The indexes depend on the item order in StatusStrip1. SerachRow is
    ''' zeroed each time search is opened.
    ''' </summary>
    Private Sub cmsListaCanali_Cerca_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Cerca.Click
        StatusStrip1.Items(6).Visible = True
        StatusStrip1.Items(7).Visible = False
        SerachRow = 0
    End Sub

    ''' <summary>
    ''' Opening the filter leaves SerachRow unchanged. Only the search handler resets it.
    ''' </summary>
    Private Sub cmsListaCanali_Filtro_Click(sender As Object, e As EventArgs) Handles cmsListaCanali_Filtro.Click
        StatusStrip1.Items(7).Visible = True
        StatusStrip1.Items(6).Visible = False
    End Sub
#End Region

End Class
