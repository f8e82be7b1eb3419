' Lets the user pick a destination folder and a target receiver system, then converts the loaded
' channel data and writes that system's files into the folder. The folder is chosen in a tree that
' starts at a drive root and is filled lazily: FillChildNodes adds each subfolder with a "*"
' placeholder child, and BeforeExpand swaps the placeholder for the real subfolders on first
' expansion. The Load handler and the Desktop/Documents buttons rebuild the tree and walk a path
' segment by segment with GetNode to reselect a folder, while folder creation extends it. Registry
' values under HKCU "eSettings+" supply the profile list, the current profile and the remembered
' folder. btSalva runs a fixed sequence of conversion and writer calls chosen by the selected
' system index and then disposes the form, with Tag set to Nothing on cancel or failure.
Imports System.IO
Imports Microsoft.Win32

Public Class frmSalvaFile
    ''' <summary>
    ''' Path string used by the Load handler; when it is Nothing the remembered "Filepath" registry
    ''' value is read into it.
    ''' </summary>
    Dim currNode As String
    ''' <summary>
    ''' Opened writable at field initialisation so that the folder-creation handlers can store
    ''' "Filepath"; the key must already exist, and it must hold a "Default" value naming a profile
    ''' subkey, or the constructor fails.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Reused for every profile subkey the constructor opens, so after construction it refers to
    ''' the last profile scanned, not the default one.
    ''' </summary>
    Dim prof As RegistryKey

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ControlBox = False

        ' Add any initialization after the InitializeComponent() call.
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(ContextMenuStrip1)
        Me.ControlBox = False

        ' Items are DictionaryEntry objects: Key holds the description shown in the list and Value
        ' holds the system key.
        cbSettings.DisplayMember = "key"
        cbSettings.ValueMember = "value"
        ' System key 6 is left out of the list; btSalva branches on SelectedIndex, which is a list
        ' position, not this key.
        For Each tbApp1 As tabellaDati In wtb_TipoSistema.Where(Function(t) t.key <> 6)
            Me.cbSettings.Items.Add(New DictionaryEntry(tbApp1.Descrizione, tbApp1.key))
        Next

        ' Opens the profile subkey whose name is stored in "Default"; for Enigma2_V4 the selected
        ' position comes from that profile's CodSettings, otherwise the current setting value is
        ' used directly as the index.
        prof = regKey.OpenSubKey(regKey.GetValue("Default").ToString)
        If s_Setting_Corrente = SettingType.Enigma2_V4 Then
            Me.cbSettings.SelectedIndex = prof.GetValue("CodSettings")
        Else
            Me.cbSettings.SelectedIndex = s_Setting_Corrente
        End If

        cbImpostDecoder.DisplayMember = "key"
        cbImpostDecoder.ValueMember = "value"
        ' The "---" entry with an empty value comes first, so choosing it passes an empty decoder
        ' setting to the Spark conversion.
        cbImpostDecoder.Items.Add(New DictionaryEntry("---", ""))
        ' Every profile whose Settings value is 3 or 4 is offered, labelled by its subkey name and
        ' carrying its impostDecoder value; a profile without Settings converts to 0 and is
        ' skipped.
        For Each App As String In regKey.GetSubKeyNames()
            prof = regKey.OpenSubKey(App)
            If CByte(prof.GetValue("Settings")) = 3 Or CByte(prof.GetValue("Settings")) = 4 Then

                Dim CodDeco As Byte = prof.GetValue("CodSettings")
                Dim ImpostDecoder = prof.GetValue("impostDecoder")

                cbImpostDecoder.Items.Add(New DictionaryEntry(App.ToString, ImpostDecoder))
            End If

            ' Items always holds at least the "---" entry here, so each pass of the loop moves the
            ' selection back to it.
            If cbImpostDecoder.Items.Count <> 0 Then
                cbImpostDecoder.SelectedIndex = 0
            End If

        Next

    End Sub

#Region "Funzioni/Sub Generiche "

    ''' <summary>
    ''' When no language is set, the designer's texts stay unchanged; "creacartella" supplies both
    ''' the add-folder tooltip and the context menu caption.
    ''' </summary>
    Public Sub ImpostaLingua()

        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("salva", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)

            btDesktop.Text = CercaTraduzione("desktop", s_Lingua)
            btDocumenti.Text = CercaTraduzione("documenti", s_Lingua)

            ToolTip1.SetToolTip(btAddDir, CercaTraduzione("creacartella", s_Lingua))

            lblImpostazioni.Text = CercaTraduzione("impostazioni", s_Lingua)

            lblSetting.Text = CercaTraduzione("sistema", s_Lingua)

            CreaCartellaToolStripMenuItem.Text = CercaTraduzione("creacartella", s_Lingua)
            Me.Text = CercaTraduzione("salvafile", s_Lingua)

        End If

    End Sub

    ''' <summary>
    ''' The node's FullPath is used as the directory path. This holds because the root node's text
    ''' is the drive name (empty for the "/" of Mono) and the tree's separator is "\".
    ''' </summary>
    Private Sub FillChildNodes(ByVal node As TreeNode)
        '
        'popla i nodi figli 
        '
        Try

            ' A trailing separator is appended so that a drive root such as "C:" is read as the
            ' root directory and not as the drive's current directory.
            Dim directory As New DirectoryInfo(node.FullPath & "\")

            Dim subDirectory As DirectoryInfo

            For Each subDirectory In directory.GetDirectories

                ' Image index 0 marks folders; root nodes use image 1.
                Dim App As New TreeNode(subDirectory.Name, 0, 0)

                node.Nodes.Add(App)

                ' The placeholder child makes the tree draw an expand glyph without reading the
                ' subfolder yet; BeforeExpand replaces it on first expansion.
                App.Nodes.Add("*")

            Next

        Catch ex As Exception

            ' Errors such as an unreadable folder are only shown, so the node is left with
            ' whatever children were added before the exception.
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

#End Region
    Private Sub treeView1_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        ' Only nodes still holding the "*" placeholder are rescanned; once filled, a node keeps
        ' its children, so folders created outside the form appear only after the drive is chosen
        ' again.
        If e.Node.Nodes(0).Text = "*" Then
            e.Node.Nodes.Clear()
            Me.FillChildNodes(e.Node)
        End If

    End Sub

    Private Sub cbDriver_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDriver.SelectedIndexChanged

        ' Every drive change discards the whole tree and rebuilds it from the new root.
        TreeView1.Nodes.Clear()

        If Not (CType(cbDriver.SelectedValue, IO.DriveInfo).IsReady) Then
            ' A drive that is not ready, such as an empty card reader, gets a single "**" node and
            ' is not scanned.
            TreeView1.Nodes.Add("-", "**", 0)
        Else
            ' The root "/" of Mono gets no text, so that FullPath gives "\tmp\x" (MONO_IOMAP
            ' reads "/tmp/x") rather than "/\tmp\x".
            Dim app1 As New TreeNode(CType(cbDriver.SelectedValue, IO.DriveInfo).Name.TrimEnd("/"c), 1, 1)
            TreeView1.Nodes.Add(app1)
            ' The root is filled at once instead of receiving a placeholder, so it can be expanded
            ' straight away.
            Me.FillChildNodes(app1)
            TreeView1.Nodes(0).Expand()
        End If

    End Sub

    ''' <summary>
    ''' Depth-first, pre-order search over the nodes already loaded: each node is tested, then its
    ''' loaded children are searched before the next sibling; returns the first node whose text
    ''' matches exactly, or Nothing.
    ''' </summary>
    Private Function GetNode(ByVal text As String, ByVal parentCollection As TreeNodeCollection) As TreeNode

        Dim Appderit As TreeNode

        For Each Appnod As TreeNode In parentCollection
            '
            If Appnod.Text = text Then
                '
                Appderit = Appnod

            ElseIf Appnod.GetNodeCount(False) > 0 Then
                '
                Appderit = GetNode(text, Appnod.Nodes)

            End If
            '
            If Not Appderit Is Nothing Then
                ' Stops at the first match so a later node with the same text cannot replace it.
                Exit For
            End If
            '
        Next

        Return Appderit

    End Function

    ''' <summary>
    ''' A selected node with empty text, such as the Mono "/" root, is refused, so no folder is
    ''' created directly under it.
    ''' </summary>
    Private Sub btAddDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddDir.Click

        If Me.TreeView1.SelectedNode IsNot Nothing Then
            If Me.TreeView1.SelectedNode.Text <> "" Then
                ' frmInputBox returns the typed name in its Tag; Nothing means the dialog was
                ' cancelled.
                Dim form As New frmInputBox
                form.Testo = "Nome directory"
                form.ShowDialog()

                If form.Tag IsNot Nothing Then
                    ' Concatenation with the node's FullPath can produce a doubled separator below
                    ' a drive root, which the path APIs accept.
                    System.IO.Directory.CreateDirectory(Me.TreeView1.SelectedNode.FullPath + "\" + form.Tag)

                    Dim Appnode As TreeNode = Me.TreeView1.SelectedNode.Nodes.Add(form.Tag)
                    Me.TreeView1.SelectedNode.Expand()
                    Me.TreeView1.SelectedNode = Appnode
                    Me.TreeView1.Select()
                    ' Remembers the new folder so the next opening of the form starts there.
                    regKey.SetValue("Filepath", Me.TreeView1.SelectedNode.FullPath)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as btAddDir_Click, plus EnsureVisible so the new node scrolls into view.
    ''' </summary>
    Private Sub CreaCartellaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaCartellaToolStripMenuItem.Click

        If Me.TreeView1.SelectedNode IsNot Nothing AndAlso Me.TreeView1.SelectedNode.Text <> "" Then
            Dim form As New frmInputBox
            form.Testo = "Nome directory"
            form.ShowDialog()

            If form.Tag IsNot Nothing Then
                System.IO.Directory.CreateDirectory(Me.TreeView1.SelectedNode.FullPath + "\" + form.Tag)

                Dim Appnode As TreeNode = Me.TreeView1.SelectedNode.Nodes.Add(form.Tag)
                Me.TreeView1.SelectedNode.Expand()
                Me.TreeView1.SelectedNode = Appnode
                Me.TreeView1.Select()
                Me.TreeView1.SelectedNode.EnsureVisible()
                regKey.SetValue("Filepath", Me.TreeView1.SelectedNode.FullPath)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The clicked button is identified through its late-bound Name; Personal is the user's
    ''' Documents folder.
    ''' </summary>
    Private Sub btDesktop_Documenti(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btDocumenti.Click, btDesktop.Click

        Dim Directory As String = ""

        If sender.name = btDesktop.Name Then
            Directory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        End If
        If sender.name = Me.btDocumenti.Name Then
            Directory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        End If

        ' A FullPath taken below the root contains a doubled separator ("C:\" + "\" + "Data" =
        ' "C:\\Data"). Collapsing it before the split gives {"C:", "Data", ...} with no empty
        ' segments. A Mono path "/home/x" becomes "\home\x", whose empty first segment is the
        ' root "/".
        Dim strPath As String() = Split(Replace(Replace(Directory, "/", "\"), "\\", "\"), "\")
        ' Setting the drive text can select a drive and fire cbDriver_SelectedIndexChanged; the
        ' tree is cleared and rebuilt below either way.
        cbDriver.Text = strPath(0).ToString + "\"

        TreeView1.Nodes.Clear()
        Dim Appnode As TreeNode

        ' An empty first segment (Mono root) gives a root node with empty text, so FullPath of its
        ' children starts with "\".
        Appnode = New TreeNode(If(strPath(0) = "", "", strPath(0) + "\"), 1, 1)
        TreeView1.Nodes.Add(Appnode)
        FillChildNodes(Appnode)

        TreeView1.Nodes(0).Expand()

        Dim Appnode1 As New TreeNode

        ' Appn starts as the TreeView itself, so Appn.Nodes(0) is the root; after each step Appn
        ' is the parent of the selected node and AppIndex is that node's index.
        Dim Appn As Object = TreeView1
        Dim AppIndex As Integer = 0

        ' For "C:\Users\me\Desktop" the segments are {"C:", "Users", "me", "Desktop"}: the search
        ' finds "Users" among the root's children, expanding it loads "me", and so on down to
        ' "Desktop".
        For i As Integer = 1 To strPath.Length - 1

            ' Expanding the previous match filled its children, so the next segment can be
            ' searched among them.
            TreeView1.SelectedNode = GetNode(strPath(i), Appn.Nodes(AppIndex).Nodes)

            If TreeView1.SelectedNode Is Nothing Then
                Exit For
            End If

            TreeView1.Select()
            Appn = Appn.Nodes(AppIndex)

            ' Expanding triggers BeforeExpand, which loads the children needed for the next
            ' segment.
            Appn.Nodes(TreeView1.SelectedNode.Index).Expand()
            AppIndex = TreeView1.SelectedNode.Index
        Next

        ' Nothing is selected when the folder does not exist (a Desktop folder is often missing here).
        TreeView1.SelectedNode?.EnsureVisible()

    End Sub

    ''' <summary>
    ''' Tag set to Nothing tells the caller that nothing was saved.
    ''' </summary>
    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click

        Me.Tag = Nothing
        Me.Dispose()

    End Sub

    Private Sub btSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click

        ' The Temp folder under the application directory is deleted with its contents and
        ' recreated empty on every save, before the selection is checked.
        Dim PathWork As String = Application.StartupPath + "\Temp\"

        If IO.Directory.Exists(PathWork) Then IO.Directory.Delete(PathWork, True)
        IO.Directory.CreateDirectory(PathWork)

        If Not (TreeView1.SelectedNode Is Nothing) Then
            '
            wPath = Me.TreeView1.SelectedNode.FullPath + "\"

            ' Index 0 writes the Enigma2 "V4" set: the destination is cleaned for system 0, the
            ' buffer tables are cleared, the data is converted, and then satellites, lamedb,
            ' blacklist and bouquets are written in that order.
            If Me.cbSettings.SelectedIndex = 0 Then

                PulisciCartellaDestinazione(wPath, 0)
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 5
                ' Disabling the button blocks a second save while DoEvents lets the label and
                ' progress bar repaint between the blocking steps.
                Me.btSalva.Enabled = False

                lblinfo.Text = "Covert to E2"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                Generic_to_E2("V4")

                lblinfo.Text = "WriteSatellite"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                WriteSatellitesXML(wPath)

                lblinfo.Text = "WriteLameDB"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                WriteLameDB("V4", wPath)

                lblinfo.Text = "WriteBlacklist"
                tsProgressBar1.Increment(4)
                Application.DoEvents()
                WriteBlacklist(wPath)

                lblinfo.Text = "WriteBouquets"
                tsProgressBar1.Increment(5)
                Application.DoEvents()
                WriteBouquets(wPath)

                Me.Cursor = Cursors.Default
                Me.btSalva.Enabled = True

                ' Dispose closes the form as soon as the files are written; this branch leaves Tag
                ' unchanged.
                Me.Dispose()

                '*********************** Opentv 
            ElseIf Me.cbSettings.SelectedIndex = 1 Then

                ' Index 1 follows the same steps as index 0 with the "V5" conversion and lamedb
                ' format.
                PulisciCartellaDestinazione(wPath, 1)
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 5
                Me.btSalva.Enabled = False

                lblinfo.Text = "Covert to E2"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                Generic_to_E2("V5")

                lblinfo.Text = "WriteSatellite"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                WriteSatellitesXML(wPath)

                lblinfo.Text = "WriteLameDB5"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                WriteLameDB("V5", wPath)

                lblinfo.Text = "WriteBlacklist"
                tsProgressBar1.Increment(4)
                Application.DoEvents()
                WriteBlacklist(wPath)

                lblinfo.Text = "WriteBouquets"
                tsProgressBar1.Increment(5)
                Application.DoEvents()
                WriteBouquets(wPath)

                Me.Cursor = Cursors.Default
                Me.btSalva.Enabled = True

                Me.Dispose()
                '*****************  ALI3612
            ElseIf Me.cbSettings.SelectedIndex = 2 Then
                ' The ALi3612 branch does not clean the destination folder; it clears the buffers
                ' and adapts the data first, and a False result from Adeguamento_ALi3612 closes
                ' the form with Tag Nothing.
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 4
                Me.btSalva.Enabled = False

                lblinfo.Text = "Adjusts to ALi3612"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If Not Adeguamento_ALi3612() Then
                    Me.Tag = Nothing
                    Me.Cursor = Cursors.Default
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Import PID"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                ' The PID update dialog is modal, so conversion waits until it is closed.
                Dim form As New frmAggiornaPID
                form.ShowDialog()
                Application.DoEvents()

                lblinfo.Text = "Covert to ALi3612"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                Generic_to_ALi3612()

                ' frmCaricaFile is opened with typeSoloPath 2; after the dialog the value read
                ' back from typeSoloPath is passed to WriteFileABS, and a Nothing Tag from the
                ' dialog ends the save with Tag Nothing.
                Dim App As New frmCaricaFile
                App.typeSoloBuffer = False
                App.typeSoloPath = 2
                App.ShowDialog()

                If App.Tag <> Nothing Then
                    Dim PathSat = App.typeSoloPath
                    App.Dispose()
                    Application.DoEvents()
                    lblinfo.Text = "WriteABS"
                    tsProgressBar1.Increment(4)
                    Application.DoEvents()
                    WriteFileABS(wPath, PathSat, 2)

                    Me.btSalva.Enabled = True
                    ' Tag tells the caller which system was written.
                    Me.Tag = SettingType.ALi3612
                    Me.Dispose()
                Else
                    Me.Tag = Nothing
                    Me.Dispose()
                    Exit Sub
                End If

                ' *****    ALi3516
            ElseIf Me.cbSettings.SelectedIndex = 6 Then
                ' Position 6 follows the ALi3612 sequence, using the same adjust and convert
                ' routines, with code 6 passed to frmCaricaFile and WriteFileABS.
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 4
                Me.btSalva.Enabled = False

                lblinfo.Text = "Adjusts to ALi3516"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If Not Adeguamento_ALi3612() Then
                    Me.Tag = Nothing
                    Me.Cursor = Cursors.Default
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Import PID"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                Dim form As New frmAggiornaPID
                form.ShowDialog()
                Application.DoEvents()

                lblinfo.Text = "Covert to ALi3516"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                Generic_to_ALi3612()

                Dim App As New frmCaricaFile
                App.typeSoloBuffer = False
                App.typeSoloPath = 6
                App.ShowDialog()

                If App.Tag <> Nothing Then
                    Dim PathSat = App.typeSoloPath
                    App.Dispose()
                    Application.DoEvents()
                    lblinfo.Text = "WriteABS"
                    tsProgressBar1.Increment(4)
                    Application.DoEvents()
                    WriteFileABS(wPath, PathSat, 6)

                    Me.btSalva.Enabled = True
                    Me.Tag = SettingType.ALi3516
                    Me.Dispose()
                Else
                    Me.Tag = Nothing
                    Me.Dispose()
                    Exit Sub
                End If

                '**************************** Spark   
            ElseIf Me.cbSettings.SelectedIndex = 3 Then

                ' The Spark branch passes code 3 to every step, from cleaning and adjustment to
                ' the six XML writers.
                PulisciCartellaDestinazione(wPath, 3)
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 9
                Me.btSalva.Enabled = False

                lblinfo.Text = "Adjusts to Spark"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                ' A False result from Adeguamento_Spark closes the form with Tag Nothing before
                ' any file is written.
                If Not Adeguamento_Spark(3) Then
                    Me.Tag = Nothing
                    Me.Cursor = Cursors.Default
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Import PID"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                Dim form As New frmAggiornaPID
                form.ShowDialog()
                Application.DoEvents()

                Dim ImpostDeco As String = ""
                If cbImpostDecoder.Items.Count <> 0 Then
                    ' Value is read late-bound from the selected DictionaryEntry, giving the
                    ' impostDecoder stored for that profile, or the empty value of "---".
                    ImpostDeco = cbImpostDecoder.SelectedItem.value
                Else
                    ImpostDeco = ""
                End If

                lblinfo.Text = "Covert to Spark"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                Generic_to_Spark(ImpostDeco)

                lblinfo.Text = "WriteSatXML"
                tsProgressBar1.Increment(4)
                Application.DoEvents()
                ' Satellite, transponder, TV and radio program and favourite XML files are written
                ' in this fixed order, each with the same system code.
                WriteSatXML(wPath, 3)

                lblinfo.Text = "WriteSatTXML"
                tsProgressBar1.Increment(5)
                Application.DoEvents()
                WriteSat_t_XML(wPath, 3)

                lblinfo.Text = "WriteTVProgXML"
                tsProgressBar1.Increment(6)
                Application.DoEvents()
                WriteTVProgXML(wPath, 3)

                lblinfo.Text = "WriteRadioProgXML"
                tsProgressBar1.Increment(7)
                Application.DoEvents()
                WriteRadioProgXML(wPath, 3)

                lblinfo.Text = "WriteTVFavXML"
                tsProgressBar1.Increment(8)
                Application.DoEvents()
                WriteTVFavXML(wPath, 3)

                lblinfo.Text = "WriterFavXML"
                tsProgressBar1.Increment(9)
                Application.DoEvents()
                WriteRadioFavXML(wPath, 3)

                Me.Cursor = Cursors.Default
                Me.btSalva.Enabled = True

                Me.Dispose()

                '******* Spark 2

            ElseIf Me.cbSettings.SelectedIndex = 4 Then

                ' Identical to the Spark branch except that code 4 is passed to every step.
                PulisciCartellaDestinazione(wPath, 4)
                PulisciTabelleBuffer()

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 9
                Me.btSalva.Enabled = False

                lblinfo.Text = "Adjusts to Spark2"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                If Not Adeguamento_Spark(4) Then
                    Me.Tag = Nothing
                    Me.Cursor = Cursors.Default
                    Me.Dispose()
                    Exit Sub
                End If

                lblinfo.Text = "Import PID"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                Dim form As New frmAggiornaPID
                form.ShowDialog()
                Application.DoEvents()

                Dim ImpostDeco As String = ""
                If cbImpostDecoder.Items.Count <> 0 Then
                    ImpostDeco = cbImpostDecoder.SelectedItem.value
                Else
                    ImpostDeco = ""
                End If

                lblinfo.Text = "Covert to Spark2"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                Generic_to_Spark(ImpostDeco)

                lblinfo.Text = "WriteSatXML"
                tsProgressBar1.Increment(4)
                Application.DoEvents()
                WriteSatXML(wPath, 4)

                lblinfo.Text = "WriteSatTXML"
                tsProgressBar1.Increment(5)
                Application.DoEvents()
                WriteSat_t_XML(wPath, 4)

                lblinfo.Text = "WriteTVProgXML"
                tsProgressBar1.Increment(6)
                Application.DoEvents()
                WriteTVProgXML(wPath, 4)

                lblinfo.Text = "WriteRadioProgXML"
                tsProgressBar1.Increment(7)
                Application.DoEvents()
                WriteRadioProgXML(wPath, 4)

                lblinfo.Text = "WriteTVFavXML"
                tsProgressBar1.Increment(8)
                Application.DoEvents()
                WriteTVFavXML(wPath, 4)

                lblinfo.Text = "WriterFavXML"
                tsProgressBar1.Increment(9)
                Application.DoEvents()
                WriteRadioFavXML(wPath, 4)

                Me.Cursor = Cursors.Default
                Me.btSalva.Enabled = True

                Me.Dispose()

            ElseIf Me.cbSettings.SelectedIndex = 5 Then

                ' The Neutrino branch skips the adjustment step and copies the general tables into
                ' new working lists; these are new list instances, so adding or removing entries
                ' leaves the originals untouched, though the element objects are shared.
                PulisciCartellaDestinazione(wPath, 5)
                PulisciTabelleBuffer()

                '******* N e u t r i n o H D 2 

                w_tb_ListaCanaliGenerali = New List(Of ListaCanali)(tb_ListaCanaliGenerali)
                w_tb_ListaPreferiti = New List(Of ListaPreferiti)(tb_ListaPreferiti)
                w_tb_ListaSatelliti = New List(Of ListaSatelliti)(tb_ListaSatelliti)

                Me.Cursor = Cursors.WaitCursor
                Me.tsProgressBar1.Maximum = 7
                Me.btSalva.Enabled = False

                lblinfo.Text = "Import PID"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                ' PID import runs before the conversion, as in the other branches.
                Dim form As New frmAggiornaPID
                form.ShowDialog()
                Application.DoEvents()

                lblinfo.Text = "Covert to Spark2"
                tsProgressBar1.Increment(1)
                Application.DoEvents()
                Generic_to_NeutrinoHD()

                lblinfo.Text = " WriteServices"
                tsProgressBar1.Increment(2)
                Application.DoEvents()
                ' Services, user bouquets, bouquets, satellites, terrestrial and web TV files are
                ' written in this order into the same folder.
                WriteServicesNeutrino(wPath)

                lblinfo.Text = "WriteUBouquets"
                tsProgressBar1.Increment(3)
                Application.DoEvents()
                WriteUBouquetsNeutrino(wPath)

                lblinfo.Text = "WriteBouquets"
                tsProgressBar1.Increment(4)
                Application.DoEvents()
                WriteBouquetsNeutrino(wPath)

                lblinfo.Text = "WriteSatellites"
                tsProgressBar1.Increment(5)
                Application.DoEvents()
                WriteSatellitesNeutrino(wPath)

                lblinfo.Text = "WriteTerrestrial"
                tsProgressBar1.Increment(6)
                Application.DoEvents()
                WriteTerrestrialNeutrino(wPath)

                lblinfo.Text = " WriteWeb"
                tsProgressBar1.Increment(7)
                Application.DoEvents()
                WriteWebTVNeutrino(wPath)

                Me.Cursor = Cursors.Default
                Me.btSalva.Enabled = True

                Me.Dispose()

            End If
        End If

    End Sub

    ''' <summary>
    ''' The decoder settings panel is shown only for positions 3 and 4, the two Spark branches that
    ''' read cbImpostDecoder.
    ''' </summary>
    Private Sub cbSettings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSettings.SelectedIndexChanged

        If cbSettings.SelectedIndex = 3 Or cbSettings.SelectedIndex = 4 Then
            Panel5.Visible = True
            lblImpostazioni.Visible = True
        Else
            Panel5.Visible = False
            lblImpostazioni.Visible = False
        End If

    End Sub

    Private Sub frmSalvaFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Binding the drive list selects the first drive, whose handler builds an initial tree
        ' before the remembered path replaces it.
        Me.cbDriver.DataSource = My.Computer.FileSystem.Drives
        Dim strFilePath As String
        If currNode Is Nothing Then
            strFilePath = regKey.GetValue("Filepath")
            currNode = regKey.GetValue("Filepath")
        Else
            strFilePath = currNode
        End If

        ' With no remembered path the first drive is shown and Save is visible but disabled.
        If strFilePath Is Nothing Then
            Me.cbDriver.SelectedIndex = 0
            Me.btSalva.Visible = True
            Me.btSalva.Enabled = False
        Else
            ' Stored paths come from TreeNode.FullPath and already use "\"; collapsing the doubled
            ' separator keeps empty segments out of the split.
            Dim strPath As String() = Split(Replace(strFilePath, "\\", "\"), "\")
            Me.cbDriver.Text = strPath(0).ToString + "\"
            Me.TreeView1.Nodes.Clear()

            Dim Appnode As TreeNode

            Appnode = New TreeNode(If(strPath(0) = "", "", strPath(0) + "\"), 1, 1)
            Me.TreeView1.Nodes.Add(Appnode)
            Me.FillChildNodes(Appnode)

            Me.TreeView1.Nodes(0).Expand()

            Dim Appnode1 As New TreeNode

            Dim Appn As Object = Me.TreeView1
            Dim AppIndex As Integer = 0

            ' Walks the path as btDesktop_Documenti does, but does not expand the last folder, so
            ' it stays selected and collapsed.
            For i As Integer = 1 To strPath.Length - 1

                Me.TreeView1.SelectedNode = Me.GetNode(strPath(i), Appn.Nodes(AppIndex).Nodes)

                If TreeView1.SelectedNode Is Nothing Then
                    Exit For
                End If

                Me.TreeView1.Select()
                Appn = Appn.Nodes(AppIndex)

                If i <> strPath.Length - 1 Then
                    Appn.Nodes(TreeView1.SelectedNode.Index).Expand()
                End If

                AppIndex = TreeView1.SelectedNode.Index
                ' Called on each step so the current match stays scrolled into view as the tree
                ' grows.
                Me.TreeView1.SelectedNode.EnsureVisible()
            Next

        End If

    End Sub

    ''' <summary>
    ''' True between a left-button press and release on lblTesto; while set, mouse moves drag the
    ''' form.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' lblTesto serves as a drag handle; the press point is stored in label coordinates.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown

        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If

    End Sub
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove

        If MoveForm Then
            ' The label moves with the form, so the stored press point stays under the cursor:
            ' pressing at (10,5) and moving to (30,8) shifts the form by (20,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If

    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmSalvaFile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray outline along the client area's edges on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Restores the cursor in case a save left WaitCursor set, then closes with Tag Nothing to
    ''' signal that nothing was saved.
    ''' </summary>
    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click

        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Handles the same menu click as CreaCartellaToolStripMenuItem_Click but has an empty body, so
    ''' that handler alone does the work.
    ''' </summary>
    Private Sub CreaCartellaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CreaCartellaToolStripMenuItem.Click

    End Sub
End Class
