' Sets up the local side of an FTP editor form and handles file operations on it. It fills a drive
' list with every drive plus the Desktop and Documents folders, and configures the local and
' remote ObjectListView grids with drop sinks, drag sources and delegates for the icon, size and
' name columns. It lists one folder's non-hidden subfolders and files into the local grid, and
' loads FTP profiles from setting.xml and the registry into a combo box. Drags are tracked through
' l_source and r_source. Dropped uses them to decide between moving local items into a folder and
' opening a download dialog, and then reloads the local grid from txtInfoLocal.Text.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmEditorFTP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the local grid's selected objects captured in olvLOCAL_ItemDrag; Dropped moves these
    ''' items when r_source is Nothing.
    ''' </summary>
    Private l_source As System.Collections.IList   ' the listview we are dragging from
    ''' <summary>
    ''' Dropped takes the download branch only when this is not Nothing; olvLOCAL_ItemDrag clears it
    ''' so a local drag is treated as a local move.
    ''' </summary>
    Private r_source As System.Collections.IList

    ''' <summary>
    ''' Each drive's name serves as its text, its image key and its sub-item 1 text;
    ''' lvDrive_SelectedIndexChanged later reads sub-item 1 as the folder to list.
    ''' </summary>
    Public Sub CaricaDrive()
        'getAvailable logical drives and add them to listView 
        Dim sDrive() As IO.DriveInfo = IO.DriveInfo.GetDrives

        Dim driver As String
        For i As Integer = 0 To sDrive.Length - 1

            driver = sDrive(i).Name

            ' The icon is keyed by the drive name, e.g. "C:\", which is the same key
            ' lvDrive.Items.Add uses on the next line.
            iIconList.Images.Add(driver, AddImages(driver))
            lvDrive.Items.Add(driver, driver)
            ' Sub-item 1 holds the path to open; for drives it equals the displayed name.
            lvDrive.Items(lvDrive.Items.Count - 1).SubItems.Add(driver)
        Next

        'traspare anche desktop
        iIconList.Images.Add(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), AddImages(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)))
        ' Desktop and Documents show a fixed label, but their image key and sub-item 1 are the
        ' full folder path, so clicking them lists that folder.
        lvDrive.Items.Add("Desktop", Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        lvDrive.Items(lvDrive.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        iIconList.Images.Add(Environment.GetFolderPath(Environment.SpecialFolder.Personal), AddImages(Environment.GetFolderPath(Environment.SpecialFolder.Personal)))
        lvDrive.Items.Add("Documents", Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        lvDrive.Items(lvDrive.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Personal))


        ' One header style is shared by both grids; it reads pfc.Families(0), so pfc must hold at
        ' least one font family before this runs.
        Dim headerFormat As New BrightIdeasSoftware.HeaderFormatStyle()
        headerFormat.SetFont(New System.Drawing.Font(pfc.Families(0), 10))


        With olvLOCAL
            '***************************************
            '*************GRIGLIA LOCALE************
            '***************************************
            .FullRowSelect = True
            .UseCustomSelectionColors = True
            .HideSelection = False
            .ShowItemToolTips = True
            .ShowImagesOnSubItems = True

            .ShowGroups = False
            .UseFiltering = True
            .HeaderWordWrap = True

            .AllowDrop = True
            .IsSimpleDropSink = True
            .HeaderFormatStyle = headerFormat
            '******************DRAG/DROP GRIGLIA LOCAL*******************
            Dim dropSinkLocal = New BrightIdeasSoftware.RearrangingDropSink()
            dropSinkLocal.CanDropOnItem = True
            dropSinkLocal.CanDropBetween = True
            dropSinkLocal.AcceptExternal = True

            dropSinkLocal.UseDefaultCursors = True
            dropSinkLocal.Billboard.BorderWidth = 1
            dropSinkLocal.Billboard.TextColor = System.Drawing.Color.Black
            dropSinkLocal.Billboard.BackColor = System.Drawing.Color.FromArgb(180, 230, 255)
            dropSinkLocal.Billboard.BorderColor = System.Drawing.Color.Black
            dropSinkLocal.FeedbackColor = Color.Gray
            dropSinkLocal.CanDropOnBackground = False 'piallo quando si vuole trascinare nelllo spazio vuoto
            .DropSink = dropSinkLocal

            '- operazione 1 trascino in cartella
            ' 1: What the user is going to drag - the selected rows
            .IsSimpleDragSource = True
            .DragSource = New BrightIdeasSoftware.SimpleDragSource()

            '******************BILLBOARD APPLY COLOR********************
            .HighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .HighlightForegroundColor = Color.Black
            .UnfocusedHighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .UnfocusedHighlightForegroundColor = Color.Black
        End With

        With olvREMOTE
            '***************************************
            '*************GRIGLIA REMOTA************
            '***************************************
            .FullRowSelect = True
            .UseCustomSelectionColors = True
            .HideSelection = False
            .ShowItemToolTips = True
            .ShowImagesOnSubItems = True

            .ShowGroups = False
            .UseFiltering = True
            .HeaderWordWrap = True

            .IsSimpleDropSink = True
            .HeaderFormatStyle = headerFormat
            ' The remote sink differs from the local one: CanDropBetween is False, so only drops
            ' onto a row are offered.
            Dim dropSinkRemote = New BrightIdeasSoftware.RearrangingDropSink()
            dropSinkRemote.CanDropOnItem = True
            dropSinkRemote.CanDropBetween = False
            dropSinkRemote.AcceptExternal = True

            dropSinkRemote.Billboard.BorderWidth = 1
            dropSinkRemote.Billboard.TextColor = System.Drawing.Color.Black
            dropSinkRemote.Billboard.BackColor = System.Drawing.Color.FromArgb(180, 230, 255)
            dropSinkRemote.Billboard.BorderColor = System.Drawing.Color.Black
            dropSinkRemote.FeedbackColor = Color.Gray
            dropSinkRemote.CanDropOnBackground = False 'piallo quando si vuole trascinare nelllo spazio vuoto
            .DropSink = dropSinkRemote

            '- operazione 1 trascino in cartella
            ' 1: What the user is going to drag - the selected rows
            .IsSimpleDragSource = True
            .DragSource = New BrightIdeasSoftware.SimpleDragSource()

            '******************BILLBOARD APPLY COLOR********************
            .HighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .HighlightForegroundColor = Color.Black
            .UnfocusedHighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .UnfocusedHighlightForegroundColor = Color.Black


        End With


        '***************************************
        '*************GRIGLIA LOCALE************
        '***************************************

        'Defining the aspectToStringFormat for the delegates
        SizeFileLocal.AspectGetter = New BrightIdeasSoftware.AspectGetterDelegate(AddressOf olvSizeFileLocalDelegate)
        ' Both grids share one image getter, which returns a key into iIconList rather than an
        ' image.
        NomeFileLocal.ImageGetter = New BrightIdeasSoftware.ImageGetterDelegate(AddressOf olvImgDelegate)

        '***************************************
        '************* GRIGLIA REMOTE **********
        '***************************************
        NomeFileRemote.ImageGetter = New BrightIdeasSoftware.ImageGetterDelegate(AddressOf olvImgDelegate)
        ' Remote names are passed through DefaulttoUTF8 before display; the local name column gets
        ' no such getter here.
        NomeFileRemote.AspectGetter = New BrightIdeasSoftware.AspectGetterDelegate(AddressOf olvNomeFileDelegate)
        SizeFileRemote.AspectGetter = New BrightIdeasSoftware.AspectGetterDelegate(AddressOf olvSizeFileRemoteDelegate)

    End Sub

    ''' <summary>
    ''' Maps the row type to a fixed image key: "BACK", "FOLDER", "LINK" or "FILE". Any other type
    ''' gets a per-extension key, and its icon is loaded on first use. Rows built by
    ''' WINListDirectory are always ParentDirectory, Directory or File, so they never reach the
    ''' extension branch.
    ''' </summary>
    Private Function olvImgDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else
            If rowObject.tipofile = CStr(TipoFile.ParentDirectory) Then
                Return "BACK"
            ElseIf rowObject.tipofile = CStr(TipoFile.Directory) Then
                Return "FOLDER"
            ElseIf rowObject.tipofile = CStr(TipoFile.Link) Then
                Return "LINK"
            ElseIf rowObject.tipofile = CStr(TipoFile.File) Then
                Return "FILE"
            Else
                Dim smallInfo As IO.FileInfo = New IO.FileInfo(rowObject.nomefile)

                ' Executables are keyed by their full file name so each one gets its own entry.
                ' Other files share one key per extension, e.g. "report.pdf" uses ".pdf".
                Dim extFile As String = If(smallInfo.Extension = ".exe", rowObject.nomefile, smallInfo.Extension)

                Select Case extFile
                    Case Else
                        ' The icon is added only when the key is absent, so each extension is
                        ' loaded once and then reused.
                        If iIconList.Images(extFile) Is Nothing Then
                            Try
                                ' The file path is built as pathfile & nomefile, so pathfile must
                                ' already end with a separator.
                                iIconList.Images.Add(extFile, AddImages(rowObject.pathfile & rowObject.nomefile))

                            Catch ex As Exception
                                ' If the icon cannot be loaded, the row falls back to the generic
                                ' "FILE" image and the key is not cached.
                                Return "FILE"
                            End Try

                            Return extFile
                        Else
                            Return extFile
                        End If
                End Select
            End If
        End If
    End Function
    ''' <summary>
    ''' Applies the same FontRighe(10) font to every row of both grids.
    ''' </summary>
    Private Sub Olvgriglie_FormatRow(ByVal sender As Object, ByVal e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvLOCAL.FormatRow, _
    olvREMOTE.FormatRow

        e.Item.Font = FontRighe(10)
    End Sub


    ''' <summary>
    ''' Shows a size only when tipofile equals 3; every other row type gets an empty string.
    ''' </summary>
    Private Function olvSizeFileLocalDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else
            Return If(rowObject.tipofile = 3, rowObject.sizefile, "")
        End If
    End Function


    ''' <summary>
    ''' Uses the same rule as the local size delegate, applied to remote rows.
    ''' </summary>
    Private Function olvSizeFileRemoteDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else
            Return If(rowObject.tipofile = 3, rowObject.sizefile, "")
        End If
    End Function

    Private Function olvNomeFileDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else


            Return DefaulttoUTF8(rowObject.NomeFile)
        End If
    End Function

    ''' <summary>
    ''' The call order matters: lvDrive must already be filled by CaricaDrive, otherwise Items(0)
    ''' throws. Selecting it and calling the click handler directly lists the first drive.
    ''' </summary>
    Public Sub CaricaProfili()
        lvDrive.Items(0).Selected = True
        ' Nothing is passed for sender and args because the handler reads only lvDrive itself.
        lvDrive_SelectedIndexChanged(Nothing, Nothing)
        TsMenuLocal.Enabled = True

        ' When setting.xml exists it replaces tb_Setting; otherwise tb_Setting keeps its current
        ' contents. Registry profiles are appended afterwards in both cases.
        If (System.IO.File.Exists(Application.StartupPath & "\setting.xml")) Then

            tb_Setting = deserializeXML(Application.StartupPath & "\setting.xml", "rec_setting")
        End If

        Dim cntProfili As Integer = 0

        ' Each subkey of regKey becomes a profile named with a "(*) " prefix, e.g. subkey
        ' "Server1" becomes "(*) Server1".
        For Each keyName In regKey.GetSubKeyNames
            'Create a new registry object element to pass through

            Dim oregKeyType As Microsoft.Win32.RegistryKey = regKey.OpenSubKey(keyName)

            Dim rec_profili = New rec_setting
            rec_profili.profilo = "(*) " & keyName
            ' GetValue returns Nothing for a missing value, so a subkey without User, Password or
            ' Indirizzo makes ToString throw.
            rec_profili.User = oregKeyType.GetValue("User").ToString()
            rec_profili.Password = oregKeyType.GetValue("Password").ToString()
            rec_profili.IP = oregKeyType.GetValue("Indirizzo").ToString()
            ' CUShort throws an OverflowException for a port outside 0 to 65535.
            rec_profili.Port = CUShort(oregKeyType.GetValue("PortaFTP"))
            tb_Setting.Add(rec_profili)
            oregKeyType.Close()
            cntProfili += 1
        Next
        Dim cntComboProfilo As Integer = 0

        cbProfili.Items.Clear()

        ' Each combo item is a DictionaryEntry whose key is the profile name and whose value is
        ' its position in tb_Setting.
        cbProfili.ComboBox.DisplayMember = "key"
        cbProfili.ComboBox.ValueMember = "value"

        For Each rec_profili In tb_Setting
            cbProfili.Items.Add(New DictionaryEntry(rec_profili.profilo, cntComboProfilo))

            cntComboProfilo += 1
        Next
        ' Setting SelectedIndex to 0 throws if tb_Setting produced no items.
        cbProfili.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Despite its name, this handles lvDrive.Click. It stores the clicked entry's sub-item 1 path
    ''' in path_corrente and lists that folder.
    ''' </summary>
    Private Sub lvDrive_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvDrive.Click
        path_corrente = lvDrive.SelectedItems(0).SubItems(1).Text
        caricaTabellaExplorer(path_corrente)
    End Sub

    ''' <summary>
    ''' Returns Nothing in every case, so callers use it only for its effect. txtInfoLocal.Text is
    ''' updated only when the listing succeeds, so it always holds the last folder actually shown;
    ''' Dropped and the refresh handler rely on that.
    ''' </summary>
    Public Function caricaTabellaExplorer(ByVal path As String)
        Dim lista As List(Of directoryWIN_FTP) = WINListDirectory(path)
        If lista Is Nothing Then Return Nothing
        olvLOCAL.SetObjects(lista)
        olvLOCAL.Refresh()
        txtInfoLocal.Text = path
    End Function

    ''' <summary>
    ''' A double-click navigates only on the ".." row or a folder row; any other row leaves the grid
    ''' unchanged.
    ''' </summary>
    Private Sub olvLocal_DoubleClick(sender As Object, e As System.EventArgs) Handles olvLOCAL.DoubleClick
        Dim linea As Object = olvLOCAL.SelectedObject

        If linea Is Nothing = False Then
            If linea.tipofile <> TipoFile.ParentDirectory _
            And linea.tipofile <> TipoFile.Directory Then Exit Sub


            Dim new_path As String = ""

            ' The ".." row's PathFile is the folder currently listed, so cutting it at the last
            ' separator gives the parent.
            If linea.nomefile = ".." Then


                Dim ultimo As Object = linea.PathFile.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' For example, "C:\downloadFTP\CARTELLA" becomes "C:\downloadFTP".
                ' "C:\downloadFTP" becomes "C:", which the length check turns into "C:\". At "C:\"
                ' the cut again gives "C:", so navigation stays at the root.
                new_path = linea.PathFile.Substring(0, ultimo)

                'unità caso questa
                'C:\downloadFTP \CARTELLA

                'normale
                'C:\downloadFTP

                new_path = If(new_path.Length <= 2, new_path & "\", new_path)

            Else
                ' Folder rows store a pathfile that ends with a separator, so "C:\data\" & "logs"
                ' gives "C:\data\logs".
                new_path = linea.pathfile & linea.nomefile

            End If

            caricaTabellaExplorer(new_path)

            ' The upload menu item is disabled after each navigation.
            TsMenuLocal_Upload.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' The result always starts with a ".." row that carries the listed path itself, even at a
    ''' drive root. Non-hidden folders follow, then non-hidden files. If anything throws, a message
    ''' box is shown and Nothing is returned, which caricaTabellaExplorer checks before touching the
    ''' grid.
    ''' </summary>
    Public Function WINListDirectory(ByVal path As String) As List(Of directoryWIN_FTP)
        Dim _dir As New List(Of directoryWIN_FTP)
        _dir.Clear()


        Dim dir As New directoryWIN_FTP

        dir.DataFile = ""
        dir.NomeFile = ".."
        dir.PathFile = path
        dir.SizeFile = 0
        dir.TipoFile = TipoFile.ParentDirectory

        _dir.Add(dir)

        Try
            'Directory.GetFiles prende tutti i file ma senza la proprietà nascosti
            For Each directory As String In System.IO.Directory.GetDirectories(path)
                Dim infoD As New DirectoryInfo(directory)
                ' Items with the Hidden attribute bit set are skipped, for folders here and for
                ' files below.
                If (infoD.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then

                    Dim dirW As New directoryWIN_FTP
                    dirW.DataFile = CStr(infoD.CreationTime)
                    dirW.NomeFile = infoD.Name
                    ' PathFile keeps the parent path including its trailing separator, e.g.
                    ' "C:\data\logs" gives "C:\data\".
                    dirW.PathFile = infoD.FullName.Substring(0, infoD.FullName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    dirW.SizeFile = 0
                    dirW.TipoFile = TipoFile.Directory


                    _dir.Add(dirW)

                End If
            Next


            For Each file As String In System.IO.Directory.GetFiles(path)
                Dim infoF As New FileInfo(file)
                If (infoF.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then


                    Dim dirW As New directoryWIN_FTP
                    dirW.DataFile = CStr(infoF.CreationTime)
                    dirW.NomeFile = infoF.Name
                    dirW.PathFile = infoF.FullName.Substring(0, infoF.FullName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    ' Only files carry a length; folders and the ".." row store 0.
                    dirW.SizeFile = infoF.Length
                    dirW.TipoFile = TipoFile.File


                    _dir.Add(dirW)

                End If
            Next

            Return _dir

        Catch excpt As System.Exception
            Dim msgErr As New frmMessageBox("display", messageIcon.info, excpt.Message)
            msgErr.ShowDialog()
            msgErr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Records the local selection and clears r_source, which marks the drag as starting from the
    ''' local grid for Dropped.
    ''' </summary>
    Private Sub olvLOCAL_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles olvLOCAL.ItemDrag
        ' The user is going to trying to drag something, so save the 
        ' selected rows and tell the world we're dragging rows.
        l_source = olvLOCAL.SelectedObjects
        r_source = Nothing

    End Sub

    ''' <summary>
    ''' Offers Copy when the pointer is over background. A drag from the local grid is accepted only
    ''' onto rows whose tipofile is 0 or 1; a drag from any other list is accepted onto any row.
    ''' </summary>
    Private Sub olvLOCAL_ModelCanDrop(ByVal sender As Object, ByVal e As BrightIdeasSoftware.ModelDropEventArgs) Handles olvLOCAL.ModelCanDrop
        ' Signal that something is being dragged.
        ' The OL framework will handle rejecting drops if the target is wrong.
        e.Handled = True
        e.Effect = DragDropEffects.None

        ' Sind dropping in the background
        If e.DropTargetIndex = -1 Then
            e.Effect = DragDropEffects.Copy
            Return
        End If

        'se sto trascinando all'interno della stessa lista, accetto solo se il target è una cartella
        'altrimenti accetto anche file esterni senza limitazioni
        If e.SourceListView.Name = olvLOCAL.Name Then

            ' These are the same values Dropped handles as "0" (parent row) and "1" (folder row).
            If e.TargetModel.tipofile = 1 _
                Or e.TargetModel.tipofile = 0 _
                Then

                e.Effect = DragDropEffects.Copy
                Return
            End If

        Else

            e.Effect = DragDropEffects.Copy
        End If

    End Sub


    Private Sub olvLOCAL_Dropped(ByVal sender As Object, ByVal e As BrightIdeasSoftware.OlvDropEventArgs) Handles olvLOCAL.Dropped
        ' If no drag was recorded, the drop is ignored.
        If r_source Is Nothing And l_source Is Nothing Then Return

        Dim path_target As String

        If r_source Is Nothing Then
            ' DROP delle righe del FILE Locale all'interno della stessa griglia
            '------------------------------------------------------------------------------------------
            ' A move needs a target row. Dropping on empty space inside the local list does
            ' nothing.
            If e.DropTargetItem Is Nothing Then Return

            ' A drop on the ".." row targets the parent of the listed folder, e.g. "C:\data\logs"
            ' gives "C:\data". A path whose only separator is at index 0 would give an empty
            ' string, which the next line replaces with "\".
            If e.DropTargetItem.RowObject.tipofile = "0" Then

                path_target = txtInfoLocal.Text.Substring(0, txtInfoLocal.Text.LastIndexOf(IO.Path.DirectorySeparatorChar))


                path_target = If(path_target = "", "\", path_target)

            Else

                path_target = e.DropTargetItem.RowObject.pathfile & "\" & e.DropTargetItem.RowObject.nomefile
            End If

            Me.Cursor = Cursors.WaitCursor
            For Each itm In l_source
                ' Skips any item whose own path equals the target, so a folder is not moved into
                ' itself.
                If (itm.pathfile & "\" & itm.nomefile) <> path_target Then

                    ' Each item keeps its name and is moved under path_target with Rename.
                    Rename(itm.pathfile & "\" & itm.nomefile, path_target & "\" & itm.nomefile)

                End If
            Next

            Me.Cursor = Cursors.Default

        Else


            ' DROP delle righe del FILE Locale all'interno della griglia REMOTA
            '------------------------------------------------------------------------------------------
            If e.DropTargetItem Is Nothing Then
                'trascino dopo l''ultimo elemtno della griglia che corrisponda al path aperto
                path_target = txtInfoLocal.Text


            ElseIf e.DropTargetItem.RowObject.tipofile = "0" Then

                ' As in the local branch, the ".." row targets the parent of the listed folder.
                path_target = txtInfoLocal.Text.Substring(0, txtInfoLocal.Text.LastIndexOf(IO.Path.DirectorySeparatorChar))

            ElseIf e.DropTargetItem.RowObject.tipofile = "1" Then

                path_target = e.DropTargetItem.RowObject.pathfile & "\" & e.DropTargetItem.RowObject.nomefile

            Else
                'Trascino fuori alla fine della lista
                path_target = txtInfoLocal.Text

            End If


            ' The download works on the remote grid's current selection, not on r_source. With
            ' nothing selected it returns before the local grid is reloaded.
            If olvREMOTE.SelectedObjects.Count = 0 Then Return

            Me.Cursor = Cursors.WaitCursor
            ' The form's status handler is detached while the download dialog uses the same client
            ' and is reattached after the dialog closes. Removing works with a new delegate
            ' because delegate equality compares the target and the method.
            RemoveHandler client.ftpStatusChanged, New FTP_WinInet.ftpStatusChangedEventHandler(AddressOf client_StatusChanged)

            With New frmEditorFTP_Download

                ' The dialog receives the remote grid, the shared client, the remote folder shown
                ' and the chosen local target.
                .tbdati = olvREMOTE
                .clientDownload = client

                .path_remote = txtInfoRemote.Text
                .path_local = path_target

                .ShowDialog()
                .Dispose()

            End With

            AddHandler client.ftpStatusChanged, New FTP_WinInet.ftpStatusChangedEventHandler(AddressOf client_StatusChanged)

            Me.Cursor = Cursors.Default

        End If
        ' Both branches end here, so the local grid is relisted from the last path it showed.
        caricaTabellaExplorer(txtInfoLocal.Text)

    End Sub

    ''' <summary>
    ''' The menu handlers below forward to helper methods, passing the current paths from the text
    ''' boxes where a path is needed.
    ''' </summary>
    Private Sub tsmLOCAL_AggiungiDirectory_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_AggiungiDirectory.Click
        CreaCartellaLOCAL()
    End Sub

    Private Sub tsmLOCAL_CancellaFile_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_CancellaFile.Click
        EliminaFileLOCAL()
    End Sub
    Private Sub tsmLOCAL_RinominaFile_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_RinominaFile.Click
        RinominaFileLOCAL()
    End Sub
    Private Sub tsmLOCAL_Upload_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_Upload.Click
        ' Uploads go to the remote folder currently shown in txtInfoRemote.
        UploadFile(txtInfoRemote.Text)
    End Sub
    Private Sub tsmLOCAL_Refresh_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_Refresh.Click
        ' Refresh relists the last successfully loaded local folder.
        caricaTabellaExplorer(txtInfoLocal.Text)


    End Sub

    Private Sub tsmLOCAL_AttributiFile_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_AttributiFile.Click
        AttributiFileLOCAL()
    End Sub

    Private Sub tsmlocal_ModificaFile_Click(sender As System.Object, e As System.EventArgs) Handles _
    tsmLOCAL_ModificaFile.Click
        ModificaFileLOCAL()
    End Sub

    Private Sub TsMenuLocal_Home_Click(sender As System.Object, e As System.EventArgs) Handles _
    TsMenuLocal_Home.Click
        LocalHome()
    End Sub

    Private Sub TsMenuLocal_CartellaSuperiore_Click(sender As System.Object, e As System.EventArgs) Handles _
    TsMenuLocal_CartellaSuperiore.Click
        CartellaSuperioreLOCAL()
    End Sub
End Class
