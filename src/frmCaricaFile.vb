' Lets the user pick a folder in a directory tree that fills as it is expanded, then loads a
' receiver settings set from it into the program's shared tables. Selecting a node or changing the
' system type checks the folder for that type's key file. A matching folder is remembered in the
' registry and enables the load button. When the form loads, the remembered folder is reopened by
' walking its path segments down the tree. The load button runs the type's readers into working
' buffers and converts them to the generic channel lists, then copies the buffers to the final
' tables unless typeSoloBuffer is set; it refreshes the main grid and closes with the outcome in
' Tag, or, in path-only mode, just hands back the chosen path.
Imports Microsoft.Win32

Public Class frmCaricaFile
    ''' <summary>
    ''' Full tree path of the folder most recently selected; a type change in cbSettings re-checks
    ''' this folder, and Load falls back to the registry value while it is still Nothing.
    ''' </summary>
    Dim currNode As String = Nothing
    ''' <summary>
    ''' Selected folder path with a trailing backslash, built when the load button is clicked and
    ''' passed to each reader.
    ''' </summary>
    Dim wpath As String = ""
    ''' <summary>
    ''' Opened writable because both select handlers store the matching folder under "Filepath"; the
    ''' constructor also reads the profile named by its "Default" value.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    Dim prof As RegistryKey
    ''' <summary>
    ''' Works as input and output: a caller may set it to a system-type code (2, 3, 4, 5 or 6) to
    ''' ask only for a location, and the load button then replaces it with the chosen file or folder
    ''' path instead of reading any settings.
    ''' </summary>
    Public typeSoloPath As String
    ''' <summary>
    ''' When True, loading fills only the working buffers and generic lists; the service tables and
    ''' the final tables are left as they were.
    ''' </summary>
    Public typeSoloBuffer As Boolean

    Public Messaggio As String
    Public MoveForm As Boolean      ' Determines if the user is moving the form
    ''' <summary>
    ''' Mouse point inside lblTesto where the left button went down; MouseMove measures the drag
    ''' from it.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' Re-checks the current folder when the system type changes, so the load button matches the
    ''' new type's key file. It does nothing until a tree node is selected, which also keeps the
    ''' constructor's index assignment away from the disk.
    ''' </summary>
    Private Sub cbSettings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSettings.SelectedIndexChanged
        If TreeView1.SelectedNode Is Nothing = False Then
            Dim filtro As String = ""

            ' Index to key file: 0 lamedb, 1 lamedb5, 2 and 6 any .abs, 3 and 4 tv_prog.xml, 5
            ' ubouquets.xml, 7 all_channel.dat, 8 any .sd; treeView1_BeforeSelect repeats this
            ' table, and the two copies must change together.
            If cbSettings.SelectedIndex = 0 Then filtro = "lamedb"
            If cbSettings.SelectedIndex = 1 Then filtro = "lamedb5"
            If cbSettings.SelectedIndex = 5 Then filtro = "ubouquets.xml"
            If cbSettings.SelectedIndex = 6 Then filtro = "*.abs"
            If cbSettings.SelectedIndex = 7 Then filtro = "all_channel.dat"
            If cbSettings.SelectedIndex = 3 Then filtro = "tv_prog.xml"
            If cbSettings.SelectedIndex = 4 Then filtro = "tv_prog.xml"
            If cbSettings.SelectedIndex = 8 Then filtro = "*.sd"
            If cbSettings.SelectedIndex = 2 Then filtro = "*.abs"

            ' Recorded before the file test, so the chosen type is kept even when the folder does
            ' not match.
            s_Setting_Corrente = cbSettings.SelectedIndex
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(currNode & "\")

            ' A match remembers the folder in the registry, so the next opening of the form starts
            ' here, and enables loading; no match hides the hint label and disables the button.
            If di.GetFiles(filtro).Length > 0 Then
                regKey.SetValue("Filepath", currNode)
                btSalva.Enabled = True
                lblinfo.Text = ""
                lblinfo.Visible = True
            Else
                btSalva.Enabled = False
                lblinfo.Text = ""
                lblinfo.Visible = False
            End If

            ' Hints for the two Enigma2 formats: lamedb chosen while a lamedb5 is present gives
            ' msg058, and the reverse gives msg059. The label is only visible when the chosen file
            ' was found as well, so index 0 in a folder holding only lamedb5 sets the text but
            ' leaves it hidden.
            If cbSettings.SelectedIndex = 0 And di.GetFiles("lamedb5").Length > 0 Then lblinfo.Text = msg058
            If cbSettings.SelectedIndex = 1 And di.GetFiles("lamedb").Length > 0 Then lblinfo.Text = msg059

            ' Returns focus to the tree after the combo took it.
            TreeView1.Select()
        End If
    End Sub

    ''' <summary>
    ''' Adds one node per subdirectory of node's folder, each with a single "*" placeholder child,
    ''' so the tree shows an expand glyph without reading deeper levels. Any exception, such as a
    ''' denied directory, is shown in a message box and keeps the children added before it.
    ''' </summary>
    Private Sub FillChildNodes(ByVal node As TreeNode)
        Try
            ' FullPath joins node texts with the tree's separator, and the root text already ends
            ' in "\", so a child path reads like "C:\\Windows"; .NET path handling collapses the
            ' doubled separator.
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(node.FullPath & "\")
            For Each nextDir As IO.DirectoryInfo In di.GetDirectories()
                Dim actNode As TreeNode = New TreeNode(nextDir.Name, 0, 0)
                node.Nodes.Add(actNode)
                actNode.Nodes.Add("*")
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    Private Sub treeView1_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' A first child named "*" marks a folder not read yet, so each node is filled once, on its
        ' first expansion. This is also what lets the path walks in Load and btDesktop_Documenti
        ' find the next segment right after each Expand.
        If e.Node.Nodes(0).Text = "*" Then
            e.Node.Nodes.Clear()
            FillChildNodes(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree for the chosen drive: one root node, its first level of folders, then
    ''' expanded.
    ''' </summary>
    Private Sub cbDriver_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDriver.SelectedIndexChanged

        TreeView1.Nodes.Clear()

        Dim di As System.IO.DriveInfo = CType(cbDriver.SelectedValue, System.IO.DriveInfo)

        ' A drive that is not ready, such as an empty optical drive, gets a single marker node
        ' instead of being read.
        If Not di.IsReady Then
            TreeView1.Nodes.Add("-", "**", 0)
            Exit Sub
        End If

        ' The drive root uses image 1 and folders use image 0. The root "/" of Mono gets no text,
        ' so that FullPath gives "\tmp\x" (MONO_IOMAP reads "/tmp/x") rather than "/\tmp\x".
        Dim actNode As TreeNode = New TreeNode(di.Name.TrimEnd("/"c), 1, 1)

        TreeView1.Nodes.Add(actNode)
        FillChildNodes(actNode)
        ' The root's children are real folders by now, not "*", so BeforeExpand leaves them as
        ' they are.
        TreeView1.Nodes.Item(0).Expand()


    End Sub

    ''' <summary>
    ''' Runs before a node becomes selected, including the selections made by the path walks, so
    ''' each walked folder is tested and may be written to the registry. It uses e.Node because
    ''' SelectedNode has not changed yet. Any exception is swallowed, and the button keeps its
    ''' previous state.
    ''' </summary>
    Private Sub treeView1_BeforeSelect(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        Try
            Dim filtro As String = ""

            If cbSettings.SelectedIndex = 0 Then filtro = "lamedb"
            If cbSettings.SelectedIndex = 1 Then filtro = "lamedb5"
            If cbSettings.SelectedIndex = 5 Then filtro = "ubouquets.xml"
            If cbSettings.SelectedIndex = 6 Then filtro = "*.abs"
            If cbSettings.SelectedIndex = 7 Then filtro = "all_channel.dat"
            If cbSettings.SelectedIndex = 3 Then filtro = "tv_prog.xml"
            If cbSettings.SelectedIndex = 4 Then filtro = "tv_prog.xml"
            If cbSettings.SelectedIndex = 8 Then filtro = "*.sd"
            If cbSettings.SelectedIndex = 2 Then filtro = "*.abs"

            ' Stored before the file test so that a later type change in cbSettings re-checks this
            ' folder.
            currNode = e.Node.FullPath
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(currNode & "\")
            If di.GetFiles(filtro).Length > 0 Then
                regKey.SetValue("Filepath", currNode)
                btSalva.Enabled = True
                lblinfo.Text = ""
                lblinfo.Visible = True
            Else
                btSalva.Enabled = False
                lblinfo.Text = ""
                lblinfo.Visible = False
            End If

            ' Same Enigma2 format hints as in cbSettings_SelectedIndexChanged.
            If cbSettings.SelectedIndex = 0 And di.GetFiles("lamedb5").Length > 0 Then lblinfo.Text = msg058
            If cbSettings.SelectedIndex = 1 And di.GetFiles("lamedb").Length > 0 Then lblinfo.Text = msg059

            currNode = e.Node.FullPath.ToString()
            TreeView1.Select()

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Depth-first, first-match search by node text through parentCollection and every loaded
    ''' descendant; it returns Nothing when no node matches. In the path walks only the walked
    ''' branch has been expanded, so the other children hold just "*" and the match is a direct
    ''' child of the collection, which keeps its Index valid for the caller.
    ''' </summary>
    Private Function GetNode(ByVal text As String, ByVal parentCollection As TreeNodeCollection) As TreeNode
        Dim n As TreeNode = Nothing

        ' Example: searching "Users" among root children "PerfLogs" (child "*") and "Users":
        ' "PerfLogs" fails, its "*" child fails, then "Users" matches and the loop stops.
        For Each item As TreeNode In parentCollection
            If item.Text = text Then
                n = item
            ElseIf item.GetNodeCount(False) > 0 Then
                n = GetNode(text, item.Nodes)
            End If

            If n IsNot Nothing Then
                Exit For
            End If
        Next

        Return n
    End Function

    ''' <summary>
    ''' Shared by both shortcut buttons: resolves the Desktop or Documents folder and opens the tree
    ''' down to it, selecting each segment in turn.
    ''' </summary>
    Private Sub btDesktop_Documenti(sender As Object, e As EventArgs) Handles btDesktop.Click, btDocumenti.Click

        Dim wpath As String = ""

        ' sender is late-bound, so its Name is compared with each button's Name to tell which was
        ' clicked.
        If sender.name = btDesktop.Name Then
            wpath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        End If

        If sender.name = btDocumenti.Name Then
            wpath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End If


        ' This uses the same path walk as frmCaricaFile_Load, except that every segment, including
        ' the last, is expanded. A Mono path "/home/x" becomes "\home\x", whose empty first
        ' segment is the root "/".
        Dim x() As String = Split(Replace(Replace(wpath, "/", "\"), "\\", "\"), "\")

        ' Shows the drive in the combo's text; the tree is rebuilt here directly rather than
        ' through cbDriver_SelectedIndexChanged.
        cbDriver.Text = x(0).ToString & "\"

        TreeView1.Nodes.Clear()

        ' The root text matches what cbDriver_SelectedIndexChanged creates, "C:\" on Windows or
        ' empty for the Mono root, so FullPath values agree whichever way the tree was opened.
        Dim actNode As TreeNode = New TreeNode(If(x(0) = "", "", x(0) & "\"), 1, 1)

        TreeView1.Nodes.Add(actNode)
        FillChildNodes(actNode)
        TreeView1.Nodes.Item(0).Expand()

        Dim n As New TreeNode
        ' Declared as Object so it can hold the TreeView first and a TreeNode afterwards, both
        ' reached through the late-bound Nodes property.
        Dim tr As Object = TreeView1
        Dim xi As Integer = 0

        ' tr is the parent of the collection being searched and xi the index of the last hit
        ' within tr; after each hit tr moves one level down and the hit is expanded, so its
        ' folders exist for the next search. Example for "C:\Users\x\Desktop": i=1 finds "Users"
        ' under the root and expands it, i=2 finds "x", and i=3 finds "Desktop" and expands it
        ' too.
        For i As Integer = 1 To x.Length - 1
            ' Assigning SelectedNode raises BeforeSelect, which re-tests the folder for the
            ' current type.
            TreeView1.SelectedNode = GetNode(x(i), tr.Nodes(xi).Nodes)

            ' A segment not in the tree, such as a hidden or unreadable folder, stops the walk at
            ' the deepest node found.
            If TreeView1.SelectedNode Is Nothing Then
                Exit For
            End If

            TreeView1.Select()

            tr = tr.Nodes(xi)
            tr.Nodes(TreeView1.SelectedNode.Index).Expand()
            xi = TreeView1.SelectedNode.Index
        Next

    End Sub

    ''' <summary>
    ''' Loads the selected folder according to cbSettings.SelectedIndex. Each branch clears the
    ''' buffers and runs the format's readers in order, with a progress step and DoEvents between
    ''' them so the label and bar repaint. It then converts to the generic lists, copies the buffers
    ''' into the final tables unless typeSoloBuffer is set, refreshes the main channel grid and
    ''' closes with Tag set to the SettingType loaded.
    ''' </summary>
    Private Sub btApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click

        If TreeView1.SelectedNode Is Nothing = False Then

            ' Ends in a backslash so readers can append bare file names.
            wpath = TreeView1.SelectedNode.FullPath & "\"

            Me.Cursor = Cursors.WaitCursor
            lblinfo.Visible = False

            ' Enigma2 readers run in order: satellites, lamedb, blacklist, bouquets. A failing
            ' reader closes the form at once, and this branch does not set Tag.
            If cbSettings.SelectedIndex = 0 Then  '--> Enigma2_V4

                nomefileAperto = TreeView1.SelectedNode.FullPath

                ' The service tables are cleared only on a full load; a buffer-only load keeps the
                ' final tables intact.
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If

                pnlScelta.Enabled = False

                ' Six increments follow, one per step label, so the bar reaches its maximum at
                ' "Layout".
                tsProgressBar1.Maximum = 6
                tsProgressBar1.Step = 1

                lblinfo.Text = "ReadSatellite"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If ReadSatelite(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadLameDB"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If ReadLameDB("V4", wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadBlacklist"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If ReadBlacklist(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadBouquets"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If ReadBouquets(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If


                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ' "V4" selects the lamedb format for both reader and converter; the V5 branch
                ' passes "V5".
                E2_to_Generic("V4")

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If typeSoloBuffer = False Then

                    ' New List(Of T)(source) builds a separate list holding the same elements, so
                    ' a later clearing of the w_ buffers does not empty the final tables.
                    tb_E2_Satelliti = New List(Of E2_Satelliti)(w_tb_E2_Satelliti)
                    tb_E2_Trasponder = New List(Of E2_Trasponder)(w_tb_E2_Trasponder)
                    tb_E2_Preferiti = New List(Of E2_Preferiti)(w_tb_E2_preferiti)
                    tb_E2_Service = New List(Of E2_Service)(w_tb_E2_Service)
                    tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                    tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                    tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

                End If

                ' The grid refresh comes after the copy, so it shows the newly loaded data.
                eSettings.CaricaGrigliaCanali()
                Me.Tag = SettingType.Enigma2_V4
                Dispose()

            ElseIf cbSettings.SelectedIndex = 1 Then  '----> Enigma2-V5

                nomefileAperto = TreeView1.SelectedNode.FullPath
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If

                pnlScelta.Enabled = False


                tsProgressBar1.Maximum = 6
                tsProgressBar1.Step = 1

                lblinfo.Text = "ReadSatellite"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadSatelite(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadLameDB5"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadLameDB("V5", wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadBlacklist"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadBlacklist(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If


                lblinfo.Text = "ReadBouquets"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadBouquets(wpath) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                E2_to_Generic("V5")

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If typeSoloBuffer = False Then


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
                Dispose()

            ElseIf cbSettings.SelectedIndex = 2 Then    '----> ALi3612

                ' The button is only enabled once at least one .abs file was found here, so
                ' filex(0) exists; with two or more files, frmSelezionaFile lets the user pick
                ' one, and its name replaces filex(0).
                Dim filex() As String = IO.Directory.GetFiles(wpath, "*.abs")

                If filex.Length > 1 Then

                    frmSelezionaFile.ListBox1.Items.Clear()
                    frmSelezionaFile.lista = filex
                    frmSelezionaFile.Icona = 5
                    frmSelezionaFile.ShowDialog()

                    ' Cancelling the picker leaves this form open for another choice.
                    If frmSelezionaFile.Risposta = False Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    filex(0) = wpath & frmSelezionaFile.fileSelect
                End If

                ' Path-only mode: the chosen file path goes back in typeSoloPath, Tag becomes
                ' "OFF", and no table is touched.
                If typeSoloPath = 2 Then
                    typeSoloPath = filex(0)
                    Me.Cursor = Cursors.Default
                    Me.Tag = "OFF"
                    Call Dispose()
                    Exit Sub
                End If

                nomefileAperto = filex(0)
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If

                Me.Cursor = Cursors.WaitCursor

                pnlScelta.Enabled = False

                tsProgressBar1.Maximum = 3
                tsProgressBar1.Step = 1

                lblinfo.Text = "Read Ali3612"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                ' The combo index 2 is passed to readALi as the format code, and the ALi3516
                ' branch passes 6. On failure the panel is re-enabled and the form stays open so
                ' another folder can be tried, unlike the Enigma2 and Spark branches, which close.
                If readALi(filex(0), 2) = False Then
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 3
                    pnlScelta.Enabled = True
                    Exit Sub
                End If

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                ' Both ALi formats share ALi3612_to_Generic and the ALi3612 table types.
                If ALi3612_to_Generic() = False Then
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 3
                    pnlScelta.Enabled = True

                    Exit Sub
                End If

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If typeSoloBuffer = False Then

                    ' copia buffer in tabelle finali
                    tb_ALi3612_Ch = New List(Of ALi3612_PROG_node)(w_tb_ALi3612_Ch)
                    tb_ALi3612_Tp = New List(Of ALi3612_TP_node)(w_tb_ALi3612_Tp)
                    tb_ALi3612_sat = New List(Of ALi3612_SAT_node)(w_tb_ALi3612_Sat)
                    tb_ALi3612_Fav = New List(Of ALi3612_PREF_channel)(w_tb_ALi3612_Fav)
                    tb_ALi3612_Grup = New List(Of ALi3612_GRUPPO_node)(w_tb_ALi3612_Grup)

                    tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                    tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                    tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)
                End If

                eSettings.CaricaGrigliaCanali()
                Me.Tag = SettingType.ALi3612
                Dispose()

            ElseIf cbSettings.SelectedIndex = 6 Then  '----> ALi3516

                ' Same flow as the ALi3612 branch, with format code 6 and Tag SettingType.ALi3516.
                Dim filex() As String = IO.Directory.GetFiles(wpath, "*.abs")

                If filex.Length > 1 Then
                    frmSelezionaFile.ListBox1.Items.Clear()
                    frmSelezionaFile.lista = filex
                    frmSelezionaFile.Icona = 5
                    frmSelezionaFile.ShowDialog()

                    If frmSelezionaFile.Risposta = False Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    filex(0) = wpath & frmSelezionaFile.fileSelect
                End If

                If typeSoloPath = 6 Then
                    typeSoloPath = filex(0)
                    Me.Cursor = Cursors.Default
                    Me.Tag = "OFF"
                    Call Dispose()
                    Exit Sub
                End If

                nomefileAperto = filex(0)
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If

                Me.Cursor = Cursors.WaitCursor

                pnlScelta.Enabled = False

                tsProgressBar1.Maximum = 3
                tsProgressBar1.Step = 1

                lblinfo.Text = "Read Ali3516"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If readALi(filex(0), 6) = False Then
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 3
                    pnlScelta.Enabled = True
                    Exit Sub
                End If

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                If ALi3612_to_Generic() = False Then
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 3
                    pnlScelta.Enabled = True

                    Exit Sub
                End If

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If typeSoloBuffer = False Then

                    ' copia buffer in tabelle finali
                    tb_ALi3612_Ch = New List(Of ALi3612_PROG_node)(w_tb_ALi3612_Ch)
                    tb_ALi3612_Tp = New List(Of ALi3612_TP_node)(w_tb_ALi3612_Tp)
                    tb_ALi3612_sat = New List(Of ALi3612_SAT_node)(w_tb_ALi3612_Sat)
                    tb_ALi3612_Fav = New List(Of ALi3612_PREF_channel)(w_tb_ALi3612_Fav)
                    tb_ALi3612_Grup = New List(Of ALi3612_GRUPPO_node)(w_tb_ALi3612_Grup)

                    tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                    tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                    tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)
                End If

                eSettings.CaricaGrigliaCanali()
                Me.Tag = SettingType.ALi3516
                Dispose()

            ElseIf cbSettings.SelectedIndex = 3 Then  '----> Spark

                ' Spark works on a whole folder, so path-only mode returns the folder path itself.
                If typeSoloPath = 3 Then
                    typeSoloPath = wpath

                    Me.Cursor = Cursors.Default
                    Me.Tag = "OFF"
                    Call Dispose()
                    Exit Sub
                End If

                nomefileAperto = TreeView1.SelectedNode.FullPath
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If
                pnlScelta.Enabled = False

                tsProgressBar1.Maximum = 7
                tsProgressBar1.Step = 1

                lblinfo.Text = "ReadSatellite"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ' Six files are read from the folder: sat.xml and sat_t.xml through the same
                ' reader, then the program lists and the favourite lists, each with 0 for TV and 1
                ' for radio.
                If ReadSatXML(wpath & "\sat.xml") = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadTerrestrial"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadSatXML(wpath & "\sat_t.xml") = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "tv_prog"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadProgXML(wpath & "\tv_prog.xml", 0) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "radio_prog"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadProgXML(wpath & "\radio_prog.xml", 1) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "tv_fav"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadFavXML(wpath & "\tv_fav.xml", 0) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "radio_fav"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadFavXML(wpath & "\radio_fav.xml", 1) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ' A failed conversion shows msg034 in the program's own message box before the
                ' form closes.
                If Spark_to_Generic() = False Then
                    Dim MsgBoxs As New frmMessageBox("Display", messageIcon.Critical, msg034)
                    MsgBoxs.ShowDialog()
                    Me.Refresh()
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 7
                    pnlScelta.Enabled = True
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If Me.typeSoloBuffer = False Then
                    tb_spark_sat = New List(Of spark_Sat)(w_tb_spark_sat)
                    tb_spark_Tp = New List(Of spark_Tp)(w_tb_spark_Tp)
                    tb_spark_Fav = New List(Of Spark_Fav)(w_tb_spark_Fav)
                    tb_spark_Ch = New List(Of Spark_Ch)(w_tb_spark_Ch)
                    tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                    tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                    tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)
                End If

                eSettings.CaricaGrigliaCanali()
                Me.Tag = SettingType.Spark
                Dispose()

            ElseIf cbSettings.SelectedIndex = 4 Then   '---> Spark2

                ' Same as the Spark branch except for the Tag value SettingType.Spark2.
                If typeSoloPath = 4 Then
                    typeSoloPath = wpath
                    Me.Cursor = Cursors.Default
                    Me.Tag = "OFF"
                    Call Dispose()
                    Exit Sub
                End If
                nomefileAperto = TreeView1.SelectedNode.FullPath
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If
                pnlScelta.Enabled = False

                tsProgressBar1.Maximum = 7
                tsProgressBar1.Step = 1

                lblinfo.Text = "ReadSatellite"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadSatXML(wpath & "\sat.xml") = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "ReadTerrestrial"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadSatXML(wpath & "\sat_t.xml") = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "tv_prog"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadProgXML(wpath & "\tv_prog.xml", 0) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "radio_prog"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadProgXML(wpath & "\radio_prog.xml", 1) = False Then
                    Dispose()
                    Exit Sub
                End If


                lblinfo.Text = "tv_fav"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadFavXML(wpath & "\tv_fav.xml", 0) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "radio_fav"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If ReadFavXML(wpath & "\radio_fav.xml", 1) = False Then
                    Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If Spark_to_Generic() = False Then
                    Dim MsgBoxs As New frmMessageBox("Display", messageIcon.Critical, msg034)
                    MsgBoxs.ShowDialog()
                    Me.Refresh()
                    Me.Cursor = Cursors.Default
                    tsProgressBar1.Maximum = 7
                    pnlScelta.Enabled = True
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Layout"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                Me.Cursor = Cursors.Default

                If typeSoloBuffer = False Then
                    tb_spark_sat = New List(Of spark_Sat)(w_tb_spark_sat)
                    tb_spark_Tp = New List(Of spark_Tp)(w_tb_spark_Tp)
                    tb_spark_Fav = New List(Of Spark_Fav)(w_tb_spark_Fav)
                    tb_spark_Ch = New List(Of Spark_Ch)(w_tb_spark_Ch)
                    tb_ListaCanaliGenerali = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)
                    tb_ListaPreferiti = New List(Of ListaPreferiti)(w_tb_ListaPreferiti)
                    tb_ListaSatelliti = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)
                End If

                eSettings.CaricaGrigliaCanali()
                Me.Tag = SettingType.Spark2
                Dispose()

            ElseIf cbSettings.SelectedIndex = 5 Then    '----> NeutrinoHD

                ' Path-only mode appends to the folder the value currently held in
                ' frmSelezionaFile.fileSelect.
                If typeSoloPath = 5 Then
                    typeSoloPath = wpath & frmSelezionaFile.fileSelect
                    Me.Cursor = Cursors.Default
                    Me.Tag = "OFF"
                    Call Dispose()
                    Exit Sub
                End If

                nomefileAperto = TreeView1.SelectedNode.FullPath
                PulisciTabelleBuffer()
                If typeSoloBuffer = False Then
                    PulisciTabelleServizio()
                End If

                pnlScelta.Enabled = False

                tsProgressBar1.Maximum = 7
                tsProgressBar1.Step = 1

                lblinfo.Text = "ReadSatellites"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ' These readers run one after another with no early exit, so the branch always
                ' reaches conversion and closes with Tag SettingType.NeutrinoAPI4.
                ReadSatellitesNeutrino(wpath)


                lblinfo.Text = "ReadTerrestrial"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ReadTerrestrialNeutrino(wpath)

                lblinfo.Text = "ReadServices"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ReadServicesNeutrino(wpath)

                lblinfo.Text = "ReaduBouquets"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ReaduBouquetsNeutrino(wpath)

                lblinfo.Text = "ReadBouquets"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ReadBouquetsNeutrino(wpath)

                lblinfo.Text = "ReadWebTV"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ReadWebTVNeutrino(wpath)

                lblinfo.Text = "Covert to generic"
                tsProgressBar1.Increment(1)
                Application.DoEvents()

                NeutrinoHD_to_Generic()
                Me.Cursor = Cursors.Default

                If Me.typeSoloBuffer = False Then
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
                Dispose()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Tag Nothing marks that nothing was loaded.
    ''' </summary>
    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Dispose()
    End Sub

    ''' <summary>
    ''' Restores the last folder: currNode if set, otherwise the registry "Filepath". With neither,
    ''' the first drive is selected and loading stays disabled until a matching folder is picked.
    ''' </summary>
    Private Sub frmCaricaFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cbDriver.DataSource = My.Computer.FileSystem.Drives


        Dim apath As String

        If currNode Is Nothing Then
            apath = regKey.GetValue("Filepath")
            currNode = regKey.GetValue("Filepath")
        Else
            apath = currNode
        End If

        If apath Is Nothing Then
            cbDriver.SelectedIndex = 0
            btSalva.Visible = True
            btSalva.Enabled = False
        Else
            ' Collapses the doubled separator that FullPath produces after a drive root:
            ' "C:\\Users\x" becomes "C:\Users\x" and splits into "C:", "Users", "x". Unlike
            ' btDesktop_Documenti, "/" is not converted here.
            Dim x() As String = Split(Replace(apath, "\\", "\"), "\")

            cbDriver.Text = x(0).ToString & "\"


            TreeView1.Nodes.Clear()

            Dim actNode As TreeNode = New TreeNode(If(x(0) = "", "", x(0) & "\"), 1, 1)

            TreeView1.Nodes.Add(actNode)
            FillChildNodes(actNode)
            TreeView1.Nodes.Item(0).Expand()

            Dim n As New TreeNode
            Dim tr As Object = TreeView1
            Dim xi As Integer = 0

            ' Same walk as in btDesktop_Documenti, except that the last segment is selected but
            ' not expanded.
            For i As Integer = 1 To x.Length - 1
                TreeView1.SelectedNode = GetNode(x(i), tr.Nodes(xi).Nodes)

                If TreeView1.SelectedNode Is Nothing Then
                    Exit For
                End If

                TreeView1.Select()
                tr = tr.Nodes(xi)
                If i <> x.Length - 1 Then
                    tr.Nodes(TreeView1.SelectedNode.Index).Expand()
                End If
                xi = TreeView1.SelectedNode.Index
                ' Scrolls each newly selected node into view, so the final folder is on screen
                ' when the form opens.
                TreeView1.SelectedNode.EnsureVisible()

            Next
        End If

        ' Path-only modes hide the type chooser, fix the type to the caller's code, and put the
        ' type name into msg026 in place of "XXX".
        If typeSoloPath = 2 Then
            lblSetting.Visible = False
            cbSettings.Visible = False
            Panel4.Visible = False

            cbSettings.SelectedIndex = 2
            lblTesto.Text = Replace(msg026, "XXX", "ALi3612")
        End If

        If typeSoloPath = 6 Then
            lblSetting.Visible = False
            cbSettings.Visible = False
            Panel4.Visible = False

            cbSettings.SelectedIndex = 6
            lblTesto.Text = Replace(msg026, "XXX", "ALi3516")
        End If

        If typeSoloPath = 3 Then
            lblSetting.Visible = False
            cbSettings.Visible = False
            Panel4.Visible = False

            cbSettings.SelectedIndex = 3
            lblTesto.Text = Replace(msg026, "XXX", "Spark")
        End If

        If typeSoloPath = 4 Then
            lblSetting.Visible = False
            cbSettings.Visible = False
            Panel4.Visible = False

            cbSettings.SelectedIndex = 4
            lblTesto.Text = Replace(msg026, "XXX", "Spark2")
        End If
    End Sub

    ''' <summary>
    ''' Builds the form: applies translations and font, fills the type combo, and preselects the
    ''' type.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ImpostaLingua()
        ImpostaFont(Me)

        Me.ControlBox = False
        Dim regKey As RegistryKey
        ' Detaches the handler while items are added; it is attached again below.
        RemoveHandler cbSettings.SelectedIndexChanged, AddressOf cbSettings_SelectedIndexChanged

        ' Type key 6 is left out of the combo. Each item is a DictionaryEntry of description and
        ' key, so combo positions follow the order of wtb_TipoSistema without that entry.
        Dim wtb As IEnumerable(Of tabellaDati) = From tbapp1 As tabellaDati In wtb_TipoSistema Where tbapp1.key <> 6
        cbSettings.DisplayMember = "key"
        cbSettings.ValueMember = "value"

        For Each rs In wtb
            cbSettings.Items.Add(New DictionaryEntry(rs.Descrizione, rs.key))
        Next

        AddHandler cbSettings.SelectedIndexChanged, AddressOf cbSettings_SelectedIndexChanged

        ' This local regKey hides the field; it opens, read-only, the profile subkey named by the
        ' field key's "Default" value.
        regKey = Me.regKey.OpenSubKey(Me.regKey.GetValue("Default").ToString)
        ' For Enigma2_V4 the profile's stored "CodSettings" index is used; otherwise
        ' s_Setting_Corrente becomes the combo index directly, so the two numberings must agree.
        ' Setting the index fires cbSettings_SelectedIndexChanged, which returns at once because
        ' the tree has no selection yet.
        If s_Setting_Corrente = SettingType.Enigma2_V4 Then
            cbSettings.SelectedIndex = regKey.GetValue("CodSettings")
        Else
            cbSettings.SelectedIndex = s_Setting_Corrente
        End If
    End Sub

    ''' <summary>
    ''' Replaces the design-time texts with translations for s_Lingua; the two hint messages used by
    ''' the folder checks are translated here as well.
    ''' </summary>
    Public Sub ImpostaLingua()
        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("carica", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btDesktop.Text = CercaTraduzione("desktop", s_Lingua)
            btDocumenti.Text = CercaTraduzione("documenti", s_Lingua)
            lblSetting.Text = CercaTraduzione("sistema", s_Lingua)
            lblTesto.Text = CercaTraduzione("leggifile", s_Lingua)

            msg058 = CercaTraduzione("msg058", s_Lingua)
            msg059 = CercaTraduzione("msg059", s_Lingua)
        End If
    End Sub

    ''' <summary>
    ''' Dragging lblTesto moves the form; only the left button starts and ends a drag.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = True
        Me.Cursor = Cursors.NoMove2D
        MoveForm_MousePosition = e.Location
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' e.Location is relative to lblTesto, which moves with the form, so its offset from
            ' the press point is the movement since the last event. Example: a press at (10,5) and
            ' the mouse at (14,8) move the form by (4,3), which puts the pointer back at (10,5)
            ' inside the label.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmCaricaFile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws a one-pixel gray frame along the edge of the client area.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Same as btChiudi_Click: Tag Nothing marks that nothing was loaded.
    ''' </summary>
    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Dispose()
    End Sub

End Class
