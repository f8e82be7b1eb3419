' Runs the local and remote panes of an FTP editor form. Toolbar and popup handlers call methods
' that create, delete, rename, edit and transfer entries, and then reload the pane they changed.
' The local pane is filled by caricaTabellaExplorer from the path in txtInfoLocal. The remote pane
' is filled by ListRemoteDirectory through the shared client; it adds a ".." row and sorts by
' TipoFile, then by NomeFile. While a modal transfer form runs, client_StatusChanged is detached
' from client.ftpStatusChanged and reattached afterwards. tbConnect.Tag holds the connection
' state, and r_source and l_source record where a drag began.
Imports System.Runtime.InteropServices
Imports BrightIdeasSoftware

Partial Public Class frmEditorFTP
    Inherits Form

    'TOOLBAR - LOCALE
    Private Sub olvLOCAL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles olvLOCAL.SelectedIndexChanged
        ' Upload is enabled only for a real entry, never for the ".." row, and only when the
        ' remote pane holds items, which it does only after a successful listing.
        Dim element_app As directoryWIN_FTP = CType(olvLOCAL.SelectedObject, directoryWIN_FTP)
        If element_app Is Nothing Then Exit Sub
        If element_app.NomeFile <> ".." Then
            TsMenuLocal_Upload.Enabled = (True And olvREMOTE.Items.Count > 0)
        Else
            TsMenuLocal_Upload.Enabled = False
        End If
    End Sub

    Private Sub TsMenuLocal_CreaCartella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuLocal_CreaCartella.Click
        CreaCartellaLOCAL()
    End Sub

    Private Sub TsMenuLocal_Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuLocal_Elimina.Click
        EliminaFileLOCAL()
    End Sub

    Private Sub TsMenuLocal_Rinomina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuLocal_Rinomina.Click
        RinominaFileLOCAL()
    End Sub

    Private Sub TsMenuLocal_Upload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuLocal_Upload.Click
        UploadFile(txtInfoRemote.Text)
    End Sub

    Private Sub TsMenuLocal_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuLocal_Refresh.Click
        caricaTabellaExplorer(txtInfoLocal.Text)
    End Sub

    Public Sub LocalHome()
        ' Requires a selected drive: SelectedItems(0) throws when none is selected. The second
        ' column holds the drive's path.
        path_corrente = lvDrive.SelectedItems(0).SubItems(1).Text
        ' The trailing backslash makes a drive such as "C:" resolve to its root "C:\" rather than
        ' to the current directory on that drive.
        caricaTabellaExplorer(path_corrente + "\")
        TsMenuLocal_Upload.Enabled = False
    End Sub

    Public Sub CreaCartellaLOCAL()
        Dim nome_cartella = ""
        Dim frm_app As New frmInputBox()
        frm_app.Testo = "Nome cartella"
        frm_app.ShowDialog()
        Me.Refresh()
        ' frmInputBox signals confirmation by setting Tag, and Nothing means cancelled, so nothing
        ' is created and the list is not reloaded.
        If frm_app.Tag IsNot Nothing Then
            nome_cartella = frm_app.Tag
            Application.DoEvents()
            Dim path_locale As String = txtInfoLocal.Text
            ' Directory.CreateDirectory also creates any missing intermediate folders, and it does
            ' not fail if the folder already exists.
            System.IO.Directory.CreateDirectory(path_locale + "\" + nome_cartella)
            caricaTabellaExplorer(path_locale)
            TsMenuLocal_Upload.Enabled = False
            frm_app.Dispose()
        End If
    End Sub

    Public Sub CartellaSuperioreLOCAL()
        ' Uses the first object in the list, not the selection, so the list must not be empty. Its
        ' PathFile is the folder being shown.
        Dim r = olvLOCAL.Objects.Cast(Of Object)()(0)
        Dim path_cartella_superiore As String
        Dim index As Object = r.PathFile.LastIndexOf(IO.Path.DirectorySeparatorChar)
        path_cartella_superiore = r.PathFile.Substring(0, index)
        ' Trims at the last separator. For example "C:\Dati\Prog" gives "C:\Dati", while "C:\Dati"
        ' gives "C:", which has length 2 and becomes "C:\" so the root is listed and not the
        ' drive's current folder.
        path_cartella_superiore = If(path_cartella_superiore.Length <= 2, path_cartella_superiore + "\", path_cartella_superiore)
        caricaTabellaExplorer(path_cartella_superiore)
        TsMenuLocal_Upload.Enabled = False
    End Sub

    Public Sub EliminaFileLOCAL()
        ' With nothing selected, it returns without asking for confirmation.
        If olvLOCAL.SelectedObjects.Count = 0 Then Exit Sub
        Dim confirmButton = New frmMessageBox("Input", messageIcon.info, msg055)
        confirmButton.ShowDialog()
        Me.Refresh()
        If confirmButton.Risposta Then
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The Try wraps the whole loop, so the first failure skips the remaining items.
                ' The list is still reloaded below, so it shows what was actually deleted.
                For Each file In olvLOCAL.SelectedObjects
                    Dim file_app As directoryWIN_FTP = CType(file, directoryWIN_FTP)
                    ' The ".." row is skipped so the parent folder is never deleted.
                    If file_app.NomeFile <> ".." Then
                        'SE DIRECTORY.
                        If file_app.TipoFile = "1" Then
                            ' The True argument deletes the folder together with all of its
                            ' contents.
                            System.IO.Directory.Delete(txtInfoLocal.Text + "\" + file_app.NomeFile, True)
                        Else
                            System.IO.File.Delete(txtInfoLocal.Text + "\" + file_app.NomeFile)
                        End If
                    End If
                Next
            Catch ex As Exception
                ' Err.Description carries the message of the exception caught here.
                Dim msgg = New frmMessageBox("display", messageIcon.info, Err.Description)
                msgg.ShowDialog()
            End Try
            Me.Cursor = Cursors.Default
            caricaTabellaExplorer(txtInfoLocal.Text)
            TsMenuLocal_Upload.Enabled = False
        End If
    End Sub

    Public Sub RinominaFileLOCAL()
        If olvLOCAL.SelectedObject IsNot Nothing Then
            Dim element_app As directoryWIN_FTP = CType(olvLOCAL.SelectedObject, directoryWIN_FTP)
            Dim vecchio_nome As String = element_app.NomeFile
            Dim frm_app As New frmInputBox()
            frm_app.Testo = "Rinomina file"
            frm_app.txtInput.Text = vecchio_nome
            frm_app.ShowDialog()
            Me.Refresh()
            If frm_app.Tag IsNot Nothing Then
                Try
                    If element_app.TipoFile = "1" Then
                        ' RenameDirectory takes the new name only, not a full path, whereas Rename
                        ' below needs a full path on both sides.
                        FileIO.FileSystem.RenameDirectory(element_app.PathFile.Substring(0, element_app.PathFile.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\" + vecchio_nome, frm_app.Tag)
                    Else
                        Dim path_cartella As String = element_app.PathFile.Substring(0, element_app.PathFile.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar))
                        Rename(path_cartella + "\" + vecchio_nome, path_cartella + "\" + frm_app.Tag)
                    End If
                Catch ex As Exception
                    Dim msgg = New frmMessageBox("display", messageIcon.info, Err.Description)
                    msgg.ShowDialog()
                End Try
                ' Reloaded even after a failure, so the pane matches the disk.
                caricaTabellaExplorer(txtInfoLocal.Text)
                frm_app.Dispose()
            End If
        End If
    End Sub

    Public Sub AttributiFileLOCAL()
        If olvLOCAL.SelectedObject IsNot Nothing Then
            Dim si As New SHELLEXECUTEINFOW
            ' ShellExecuteExW reads cbSize to check the structure, so it must be set to the
            ' marshalled size before the call.
            si.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(si)
            si.fMask = 12
            si.hwnd = IntPtr.Zero
            ' The "properties" verb opens the shell's properties dialog for the item instead of
            ' opening the item itself.
            si.lpVerb = "properties"
            si.lpFile = olvLOCAL.SelectedObject.pathfile + "\" + olvLOCAL.SelectedObject.nomefile
            si.lpParameters = ""
            si.lpDirectory = Nothing
            si.nShow = 5
            si.hInstApp = IntPtr.Zero
            ShellExecuteExW(si)
        End If
    End Sub

    Public Sub ModificaFileLOCAL()
        If olvLOCAL.SelectedObjects.Count = 0 Then Exit Sub
        Dim element_app As directoryWIN_FTP = CType(olvLOCAL.SelectedObject, directoryWIN_FTP)
        Dim pathFileApp As String = element_app.PathFile + IO.Path.DirectorySeparatorChar + element_app.NomeFile
        ' With Wait set to True, Shell blocks this form until the editor process exits. The file
        ' path is quoted so that spaces in it survive.
        Shell(pathEditor + " """ + pathFileApp + """", vbNormalFocus, True)
    End Sub

    Public Sub UploadFile(ByVal pathDirDest As String)
        If olvLOCAL.SelectedObjects.Count = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        RemoveHandler client.ftpStatusChanged, AddressOf client_StatusChanged
        ' The upload form receives the local list control, so it works from the current local
        ' selection. The destination is txtInfoRemote.Text, not the pathDirDest argument.
        Dim frm_app = New frmEditorFTP_Upload With {.copia_singola = False, .tbdati = olvLOCAL, .clientUpload = client, .path_remote = txtInfoRemote.Text, .path_local = txtInfoLocal.Text}
        frm_app.ShowDialog()
        ' The handler is reattached only after the modal form closes, so this form does not react
        ' to status events raised during the transfer.
        AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
        Me.Cursor = Cursors.Default
        ' Reloaded so the uploaded entries appear.
        ListRemoteDirectory(txtInfoRemote.Text)
    End Sub

    'TOOLBAR - REMOTA
    Private Sub VisualizzaStatoConnessione(ByVal stato As Boolean)
        ' The flag reads inverted: False means connected, so the button offers disconnection, Tag
        ' becomes True, and the host, credential and profile fields are locked. True restores the
        ' disconnected state.
        If stato = False Then
            tbConnect.Text = trad_disconnetti
            tbConnect.Tag = True
            txtUser.Enabled = False
            txtPort.Enabled = False
            txtHost.Enabled = False
            txtPassword.Enabled = False
            cbProfili.Enabled = False
        Else
            tbConnect.Text = trad_connetti
            tbConnect.Tag = False
            txtUser.Enabled = True
            txtPort.Enabled = True
            txtHost.Enabled = True
            txtPassword.Enabled = True
            cbProfili.Enabled = True
        End If
    End Sub


    Private Sub tbConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbConnect.Click
        Dim directory_list = New List(Of directoryWIN_FTP)
        ' A Tag of False means not connected, so a click connects; otherwise it disconnects.
        If tbConnect.Tag = False Then
            Me.Cursor = Cursors.WaitCursor
            Host = txtHost.Text
            User = txtUser.Text
            Password = txtPassword.Text
            ' Prefixing "0" turns an empty port box into "0" instead of an empty string. "21"
            ' becomes "021", which has the same numeric value.
            Port = "0" & txtPort.Text
            ' On failure the remote pane is emptied and the remote menus are disabled, so no
            ' remote action can run without a connection.
            If client.FTPOpen(Host, User, Password, Port, True, hostProxy, UserProxy, PasswordProxy) = False Then
                txtInfoRemote.Text = ""
                directory_list.Clear()
                olvREMOTE.SetObjects(directory_list)
                olvREMOTE.Refresh()
                TsMenuRemote.Enabled = False
                TsMenuLocal_Upload.Enabled = False
                ContextMenuStrip2.Enabled = False
                Me.Cursor = Cursors.Default
                VisualizzaStatoConnessione(True)
                Exit Sub
            End If
            VisualizzaStatoConnessione(False)
            tbConnect.Tag = True
            ' A new session always starts at the root.
            ListRemoteDirectory("/")
            txtInfoRemote.Text = "/"
            TsMenuRemote.Enabled = True
            TsMenuLocal_Upload.Enabled = True
            ContextMenuStrip2.Enabled = True
            Me.Cursor = Cursors.Default
            ' The keep-alive timer runs only while connected, and it is stopped again on
            ' disconnect.
            tmKeepLive.Enabled = True
        Else
            ' Disconnecting clears the remote pane and the path box, so the checks based on
            ' olvREMOTE.Items.Count and txtInfoRemote.Text see "not connected".
            client.FTPClose()
            tbConnect.Tag = False
            txtInfoRemote.Text = ""
            directory_list.Clear()
            olvREMOTE.SetObjects(directory_list)
            olvREMOTE.Refresh()
            TsMenuRemote.Enabled = False
            TsMenuLocal_Upload.Enabled = False
            ContextMenuStrip2.Enabled = False
            Me.Cursor = Cursors.Default
            VisualizzaStatoConnessione(True)
            tmKeepLive.Enabled = False
        End If
    End Sub

    Public Sub ListRemoteDirectory(ByVal directory As String)
        Dim directory_list = New List(Of directoryWIN_FTP)
        ' An empty path means the root.
        If directory = "" Then directory = "/"
        directory_list.Clear()
        directory_list = client.FTPListDirectory(directory)
        ' When the client returns Nothing, the pane and LastDirectory keep their previous
        ' contents. This method never sets txtInfoRemote, so callers update it themselves.
        If directory_list IsNot Nothing Then
            LastDirectory = directory
            'inserisco la dir superiore
            Dim dirSup As New directoryWIN_FTP
            dirSup.NomeFile = ".."
            dirSup.PathFile = directory
            dirSup.SizeFile = 0
            ' The ".." row gets TipoFile 0, which other handlers test for to recognise it. Its
            ' PathFile is the listed folder.
            dirSup.TipoFile = 0
            dirSup.PermFile = ""
            dirSup.DataFile = ""
            directory_list.Add(dirSup)
            ' Ordering by TipoFile groups the entries by type, and within each type they are
            ' sorted by name.
            olvREMOTE.SetObjects(directory_list.OrderBy(Function(tb_app) tb_app.TipoFile).ThenBy(Function(tb_app) tb_app.NomeFile))
            olvREMOTE.Refresh()
        End If
    End Sub

    Private Sub olvRemote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles olvREMOTE.DoubleClick
        If olvREMOTE.SelectedItems.Count > 0 Then
            Dim s_Dir As String = ""
            Dim elementApp As directoryWIN_FTP = olvREMOTE.SelectedObject
            ' Reacts only to TipoFile 1, which marks a folder, 2, a symbolic link, and 0, the ".."
            ' row. Other rows are ignored.
            If elementApp.TipoFile = 1 Or elementApp.TipoFile = 2 Or elementApp.TipoFile = 0 Then
                If elementApp.TipoFile = 2 Then
                    'LINK SIMBOLICO.
                    'IMPOSTO IL PATH MANUALMENTE, PERCHE' IL PRODOTTO PER IL WIN8 NON LO TROVA AUTOMATICAMENTE.
                    Dim ArrayTemp = Split(elementApp.NomeFile, " -> ")
                    ' The link name has the form "name -> target". "www -> var/www" gives
                    ' "/var/www", while an absolute target "/var/www" gives "//var/www", which the
                    ' Replace below collapses.
                    s_Dir = "/" & ArrayTemp(1)
                    ListRemoteDirectory(s_Dir)
                ElseIf elementApp.NomeFile = ".." Then
                    'DIRECTORY SUPERIORE.
                    s_Dir = txtInfoRemote.Text.Substring(0, txtInfoRemote.Text.LastIndexOf("/"))
                    s_Dir = If(s_Dir = "", "/", s_Dir)
                    ListRemoteDirectory(s_Dir)
                Else
                    ' From the root this builds "//etc", which is also collapsed to "/etc" below.
                    s_Dir = txtInfoRemote.Text & "/" & elementApp.NomeFile
                    ListRemoteDirectory(s_Dir)
                End If
                txtInfoRemote.Text = Replace(s_Dir, "//", "/")
                ' The selection is gone after relisting, so Download is disabled until a new item
                ' is picked.
                TsMenuRemote_Download.Enabled = False
            End If
        End If
    End Sub

    Private Sub olvREMOTE_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles olvREMOTE.ItemDrag
        ' Clearing l_source marks the drag as coming from the remote pane, which makes Dropped
        ' treat it as a move on the server.
        l_source = Nothing
        r_source = olvREMOTE.SelectedObjects
    End Sub

    Private Sub olvREMOTE_ModelCanDrop(ByVal sender As Object, ByVal e As BrightIdeasSoftware.ModelDropEventArgs) Handles olvREMOTE.ModelCanDrop
        ' Handled takes over the drop decision, and the effect starts as None so only the cases
        ' below allow a drop.
        e.Handled = True
        e.Effect = DragDropEffects.None
        ' An index of -1 means the pointer is over empty space. A drop there is accepted only when
        ' a remote path is shown, that is, while connected.
        If e.DropTargetIndex = -1 Then
            'non c'è nulla sotto il puntatore e la directory è presente quindi permetto upload, altrimenti non accetto drop.
            If txtInfoRemote.Text = "" Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            'SE DRAG&DROP SULLO STESSO ELENCO .
            If e.SourceListView.Name = olvREMOTE.Name Then
                'FERMO MOVE SE FILE.
                If e.TargetModel.tipofile = 1 Or e.TargetModel.tipofile = 0 Then
                    e.Effect = DragDropEffects.Copy
                End If
            Else
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    Private Sub olvREMOTE_Dropped(ByVal sender As Object, ByVal e As BrightIdeasSoftware.OlvDropEventArgs) Handles olvREMOTE.Dropped
        ' Neither pane started a drag, for example when the drag came from outside the form.
        If r_source Is Nothing And l_source Is Nothing Then Exit Sub
        '---------------------------------------------------------------------------------
        'GESTIONE DROP REMOTO.
        '---------------------------------------------------------------------------------
        If l_source Is Nothing Then
            If e.DropTargetItem Is Nothing Then Exit Sub
            Dim path_remoto As String
            ' Dropping on ".." moves the items to the parent of the shown path, so "/a/b" becomes
            ' "/a" and "/a" becomes "/".
            If e.DropTargetItem.RowObject.tipofile = "0" Then
                path_remoto = txtInfoRemote.Text.Substring(0, txtInfoRemote.Text.LastIndexOf("/"))
                path_remoto = If(path_remoto = "", "/", path_remoto)
            Else
                ' For remote rows PathFile is the containing folder, so moving "/a/x.txt" onto the
                ' folder row "sub" in "/a" renames it to "/a/sub/x.txt".
                path_remoto = e.DropTargetItem.RowObject.pathfile + "/" + e.DropTargetItem.RowObject.nomefile
            End If
            Me.Cursor = Cursors.WaitCursor
            For Each el In r_source
                'SE HO PATH MOVE DIVERSO RISPETTO AD ORIGINE.
                If Not (el.pathfile + "/" + el.nomefile = path_remoto) Then
                    client.FtpFileRename(el.pathfile + "/" + el.nomefile, path_remoto + "/" + el.nomefile)
                End If
            Next
            Me.Cursor = Cursors.Default
        Else
            '---------------------------------------------------------------------------------
            'GESTIONE DROP TRA LOCALE E REMOTA (UPLOAD).
            '---------------------------------------------------------------------------------
            Dim path_remoto As String
            ' For an upload, empty space or a file row means the shown folder, a folder row means
            ' that folder, and ".." means the parent of the shown path.
            If e.DropTargetItem Is Nothing Then
                path_remoto = txtInfoRemote.Text
            ElseIf e.DropTargetItem.RowObject.tipofile = "0" Then
                path_remoto = txtInfoRemote.Text.Substring(0, txtInfoRemote.Text.LastIndexOf("/"))
            ElseIf e.DropTargetItem.RowObject.tipofile = "1" Then
                path_remoto = e.DropTargetItem.RowObject.pathfile + "/" + e.DropTargetItem.RowObject.nomefile
            Else
                path_remoto = txtInfoRemote.Text
            End If
            ' The upload form reads olvLOCAL's selection; l_source only chooses this branch.
            If olvLOCAL.SelectedObjects.Count = 0 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            RemoveHandler client.ftpStatusChanged, AddressOf client_StatusChanged
            Dim frm_app = New frmEditorFTP_Upload With {.copia_singola = False, .tbdati = olvLOCAL, .clientUpload = client, .path_remote = path_remoto, .path_local = txtInfoLocal.Text}
            frm_app.ShowDialog()
            AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
            Me.Cursor = Cursors.Default
        End If
        ' Both branches end by reloading the shown remote folder.
        ListRemoteDirectory(txtInfoRemote.Text)
    End Sub

    Private Sub TsMenuRemote_Home_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Home.Click
        REMOTEHome()
    End Sub

    Private Sub TsMenuRemote_CartellaSuperiore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_CartellaSuperiore.Click
        CartellaSuperioreREMOTE()
    End Sub


    Private Sub TsMenuRemote_CreaCartella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_CreaCartella.Click
        CreaCartellaREMOTE()
    End Sub

    Private Sub olvREMOTE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles olvREMOTE.SelectedIndexChanged
        If olvREMOTE.SelectedObject IsNot Nothing Then
            Dim element_app As directoryWIN_FTP = CType(olvREMOTE.SelectedObject, directoryWIN_FTP)
            If element_app.NomeFile <> ".." Then
                TsMenuRemote_Download.Enabled = True
            Else
                TsMenuRemote_Download.Enabled = False
            End If
        End If
    End Sub

    Private Sub TsMenuRemote_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Refresh.Click
        ListRemoteDirectory(txtInfoRemote.Text)
    End Sub

    Private Sub TsMenuRemote_Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Elimina.Click
        EliminaFileREMOTE()
    End Sub

    Private Sub TsMenuRemote_Rinomina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Rinomina.Click
        RinominaFileREMOTE()
    End Sub

    Private Sub TsMenuRemote_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Download.Click
        downloadFile(txtInfoLocal.Text)
    End Sub

    Private Sub TsMenuRemote_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsMenuRemote_Search.Click
        Dim frm_app = New frmEditorFTP_Ricerca()
        frm_app.wPath = txtInfoRemote.Text
        frm_app.clientRicerca = client
        frm_app.ShowDialog()
        ' The search form may change wPath, and the pane is relisted only when it now differs from
        ' the shown path.
        If frm_app.wPath <> txtInfoRemote.Text Then
            'rilisto elementi.
            ListRemoteDirectory(frm_app.wPath)
            txtInfoRemote.Text = frm_app.wPath
        End If
    End Sub

    'POPUP MENU COLLEGATI OLV SU SINISTRA.
    Private Sub tsmREMOTE_AggiungiDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmREMOTE_AggiungiDirectory.Click
        CreaCartellaREMOTE()
    End Sub

    Private Sub tsmREMOTE_CancellaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_CancellaFile.Click
        EliminaFileREMOTE()
    End Sub

    Private Sub tsmREMOTE_RinominaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_RinominaFile.Click
        RinominaFileREMOTE()
    End Sub

    Private Sub tsmREMOTE_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_Download.Click
        downloadFile(txtInfoLocal.Text)
    End Sub


    Private Sub tsmREMOTE_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_Refresh.Click
        ListRemoteDirectory(txtInfoRemote.Text)
    End Sub

    Private Sub tsmREMOTE_AttributiFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_AttributiFile.Click
        If olvREMOTE.SelectedObjects.Count = 0 Then Exit Sub
        ' The permissions form gets the list control and the client, and it works on the selected
        ' entries.
        Dim frm_app = New frmEditorFTP_Permessi With {.tbdati = olvREMOTE, .clientPermessi = client, .path_remote = txtInfoRemote.Text}
        frm_app.ShowDialog()
        frm_app.Dispose()
    End Sub

    Private Sub tsmREMOTE_ModificaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmREMOTE_ModificaFile.Click
        ModificaFileREMOTE()
    End Sub


    Public Sub REMOTEHome()
        ListRemoteDirectory("/")
        ' The path box is filled from the server's reply, not set to "/", so it shows the folder
        ' the server reports after the listing.
        txtInfoRemote.Text = client.FtpCurrentDirectory()
        TsMenuRemote_Download.Enabled = False
    End Sub

    Public Sub CartellaSuperioreREMOTE()
        'CON RUNWINDOWS SI POSSONO USE "/..", IN WINDOWS7 SI BLOCCA.
        ListRemoteDirectory(txtInfoRemote.Text + "/..")
        ' The path box takes the server's own answer, so a path ending in "/.." is never shown as
        ' typed.
        txtInfoRemote.Text = client.FtpCurrentDirectory()
        TsMenuRemote_Download.Enabled = False
    End Sub

    Public Sub CreaCartellaREMOTE()
        Dim nome_cartella = ""
        Dim frm_app As New frmInputBox()
        frm_app.Testo = "Nome cartella"
        frm_app.ShowDialog()
        Me.Refresh()
        If frm_app.Tag IsNot Nothing Then
            nome_cartella = frm_app.Tag
            ' The name is converted with UTF8toDefault before it is sent to the server. On failure
            ' an error is shown and the list is not reloaded.
            If client.FtpDirectoryCreate(UTF8toDefault(nome_cartella)) = False Then
                Dim myFrmApp = New frmMessageBox("display", messageIcon.info, Err.Description)
                myFrmApp.ShowDialog()
                myFrmApp.Dispose()
            Else
                ListRemoteDirectory(txtInfoRemote.Text)
                TsMenuRemote_Download.Enabled = False
                frm_app.Dispose()
            End If
        End If
    End Sub

    Public Sub ModificaFileREMOTE()
        ' Needs a single selected remote entry; otherwise nothing happens.
        If olvREMOTE.SelectedObjects Is Nothing OrElse olvREMOTE.SelectedObject Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        '----------------------------------------------------------
        'disabilito hanler FTP e faccio comparsare senza progress.
        '----------------------------------------------------------
        RemoveHandler client.ftpStatusChanged, AddressOf client_StatusChanged
        Dim element_app As directoryWIN_FTP = CType(olvREMOTE.SelectedObject, directoryWIN_FTP)
        Dim pathFileApp As String = element_app.PathFile + "/" + element_app.NomeFile
        ' The temp copy keeps the remote file name, so the upload below can find it in the temp
        ' folder under that name.
        Dim pathFileLocale As String = System.IO.Path.GetTempPath + element_app.NomeFile
        ' Rejects names that resolve outside the temp folder. For example, with temp "C:\T\" the
        ' name "..\x" gives "C:\x", which fails the check. The handler and cursor are restored
        ' before leaving.
        If Not PercorsoInCartella(System.IO.Path.GetTempPath, pathFileLocale) Then
            AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Scarico il file in temporanea, poi apro l'editor.
        Dim frm_app = New frmEditorFTP_Download With {.tbdati = olvREMOTE, .clientDownload = client, .path_remote = txtInfoRemote.Text, .path_local = System.IO.Path.GetTempPath}
        frm_app.ShowDialog()
        AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
        Me.Cursor = Cursors.Default
        Dim fileinfo As New System.IO.FileInfo(pathFileLocale)
        ' The write time is captured before the editor opens; any change to it after the editor
        ' closes means the file was saved.
        Dim lastwrite = fileinfo.LastWriteTime
        ' The editor path is read from the registry value FTP_pathEditor. When that file does not
        ' exist, an error is shown and nothing is uploaded.
        Dim appPath As String = CStr(regKey.GetValue("FTP_pathEditor"))
        If System.IO.File.Exists(appPath) = False Then
            Dim myFrmApp = New frmMessageBox("display", messageIcon.Errore, msg057)
            myFrmApp.ShowDialog()
            myFrmApp.Dispose()
            Exit Sub
        End If
        ' Blocks until the editor exits, so the comparison below runs only after editing is over.
        Shell("""" + appPath + """ """ + pathFileLocale + """", vbNormalFocus, True)
        fileinfo = New System.IO.FileInfo(pathFileLocale) 'lo devo ricaricare per ottenere la datamod al momento attuale non prendeva modifiche.
        ' Only a changed file is sent back. copia_singola True uploads the one edited file from
        ' the temp folder to the shown remote folder, and the temp copy is then deleted.
        If lastwrite <> fileinfo.LastWriteTime Then
            If olvREMOTE.SelectedObjects IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                'Se sono diverse allora ricarica senza chiedere permessi o altro.
                RemoveHandler client.ftpStatusChanged, AddressOf client_StatusChanged
                Dim frm_upload = New frmEditorFTP_Upload With {.copia_singola = True, .tbdati = olvREMOTE, .clientUpload = client, .path_remote = txtInfoRemote.Text, .path_local = System.IO.Path.GetTempPath}
                frm_upload.ShowDialog()
                AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
                Me.Cursor = Cursors.Default
                ListRemoteDirectory(txtInfoRemote.Text)
                System.IO.File.Delete(pathFileLocale)
            End If
        End If
    End Sub

    Private Function PercorsoInCartella(ByVal cartella As String, ByVal percorso As String) As Boolean
        Try
            ' GetFullPath resolves ".." segments, so both paths are compared in their final form.
            Dim baseFull As String = System.IO.Path.GetFullPath(cartella)
            ' The trailing separator stops "C:\Temp2\x" from passing as inside "C:\Temp".
            If Not baseFull.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then baseFull &= System.IO.Path.DirectorySeparatorChar
            Dim full As String = System.IO.Path.GetFullPath(percorso)
            ' The path must be strictly longer, so the folder itself is rejected. The comparison
            ' ignores case, and any exception from invalid characters returns False.
            Return full.Length > baseFull.Length AndAlso full.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
