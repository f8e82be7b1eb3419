Imports System.IO
Imports System.Reflection
Imports BrightIdeasSoftware
Imports Microsoft.Win32

''' <summary>
''' Strumenti > FTP (frmEditorFTP and its dialogs) against the FTP stand-in: the local pane on a
''' folder of the test's own, the remote pane on the stand-in's receiver tree.
''' </summary>
<Collection("Programma")>
Public Class FtpEditorTests

    ''' <summary>The editor, connected through the registry profile "(*) ftpeditor".</summary>
    Private Shared Function Editor(s As StandIns) As frmEditorFTP
        Dim principale = Programma.Principale
        ' SetProfile registers the profile under the name ftpeditor, and the editor lists it as
        ' "(*) ftpeditor", which is the name Connetti searches for.
        s.SetProfile("ftpeditor", SettingType.Enigma2_V4)
        Dim f As New frmEditorFTP
        ' The form is shown before connecting. The caller owns it and disposes it, either through
        ' a Using or in a Finally.
        f.Show()
        Connetti(f, "(*) ftpeditor")
        Return f
    End Function

    Private Shared Sub Connetti(f As frmEditorFTP, profilo As String)
        ' The combo index is taken from tb_Setting, so this relies on cbProfili listing the
        ' profiles in tb_Setting's order. FindIndex gives -1 when no profile has that name, which
        ' leaves the combo with no selection.
        f.cbProfili.SelectedIndex = f.tb_Setting.FindIndex(Function(p) p.profilo = profilo)
        f.tbConnect.PerformClick()
    End Sub

    ''' <summary>
    ''' The names come from Objects in list order, so a folder's ".." row is included, as the check
    ''' {"..", "su"} further down shows.
    ''' </summary>
    Private Shared Function Nomi(olv As ObjectListView) As List(Of String)
        Return olv.Objects.Cast(Of directoryWIN_FTP).Select(Function(r) r.NomeFile).ToList()
    End Function

    ''' <summary>
    ''' This replaces the whole selection. Names that match no row are skipped without error.
    ''' </summary>
    Private Shared Sub Seleziona(olv As ObjectListView, ParamArray nomi As String())
        olv.SelectedObjects = olv.Objects.Cast(Of directoryWIN_FTP).Where(Function(r) nomi.Contains(r.NomeFile)).ToList()
    End Sub

    Private Shared Sub Evento(c As Control, nome As String, e As EventArgs)
        ' The protected On... method is looked up on Control, but Invoke dispatches virtually, so
        ' an override in ObjectListView or TextBox runs. The control's handlers then fire as they
        ' would after real input.
        GetType(Control).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Double-clicks the row of nome.</summary>
    Private Shared Sub Apri(olv As ObjectListView, nome As String)
        ' The selection comes first because the double-click handler acts on the selected row.
        Seleziona(olv, nome)
        Evento(olv, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>Drags the selected rows of da onto the row of nome in su, as the lists' drag source and drop sink do.</summary>
    Private Shared Sub Trascina(f As frmEditorFTP, da As ObjectListView, su As ObjectListView, nome As String)
        ' The form's own handler, named after the source list (for example olvLOCAL_ItemDrag),
        ' runs first with Nothing as its event args. This way whatever the form does at the start
        ' of a drag also happens here.
        GetType(frmEditorFTP).GetMethod(da.Name & "_ItemDrag", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {da, Nothing})
        ' The list's DragSource builds the data object from the first selected item, as it would
        ' for a mouse drag.
        Dim dati = da.DragSource.StartDrag(da, MouseButtons.Left, da.GetItem(da.SelectedIndices(0)))
        ' The target row is found by its index among the names Nomi returns, so the name must be
        ' in the list.
        Dim r = su.GetItem(Nomi(su).IndexOf(nome)).Bounds
        ' DragEventArgs carries screen coordinates, so the point is taken 5 pixels inside the
        ' row's left edge at half its height and then converted. For example, a row with Top 40
        ' and Height 17 gives a client Y of 48.
        Dim p = su.PointToScreen(New Point(r.Left + 5, r.Top + r.Height \ 2))
        ' Key state 0, with All allowed and Copy as the effect, mirrors a plain left-button drop.
        ' The drop sink then decides from the point which row receives it.
        Evento(su, "OnDragDrop", New DragEventArgs(CType(dati, IDataObject), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Copy))
    End Sub

    Private Shared Function Cartella() As String
        ' Each call makes a folder with a unique name, and the caller deletes it. It holds a.txt
        ' with "uno" and su/sotto/b.bin.
        Dim d = Path.Combine(Path.GetTempPath(), "esettings-locale-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(d, "su", "sotto"))
        File.WriteAllText(Path.Combine(d, "a.txt"), "uno")
        ' The 20000 bytes of b.bin cycle through 0 to 250 (i Mod 251), so byte 251 is 0 again and
        ' byte 255 is 4. A block copied to the wrong place would therefore not compare equal.
        File.WriteAllBytes(Path.Combine(d, "su", "sotto", "b.bin"), Enumerable.Range(0, 20000).Select(Function(i) CByte(i Mod 251)).ToArray())
        Return d
    End Function

    Private Shared Sub Scrivi(i As frmInputBox, testo As String)
        ' This fills the input box and confirms it, as the name prompts of create and rename
        ' expect.
        i.txtInput.Text = testo
        i.btSalva.PerformClick()
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ConnectWithAProfileListsTheReceiver(daSettingXml As Boolean)
        Using s As New StandIns
            Dim principale = Programma.Principale
            s.SetProfile("ftpeditor", SettingType.Enigma2_V4)
            ' setting.xml sits beside the program and is deleted in the Finally, so later tests do
            ' not find this profile.
            Dim xml = Application.StartupPath & "\setting.xml"
            If daSettingXml Then SerializzaXML(New List(Of rec_setting) From {New rec_setting With {.profilo = "stand-in", .IP = "127.0.0.1", .User = "root", .Password = "root", .Port = s.PortFtp}}, xml, "rec_setting")
            Dim f As New frmEditorFTP
            Try
                f.Show()
                Connetti(f, If(daSettingXml, "stand-in", "(*) ftpeditor"))
                ' Once connected, the remote path shows "/" and the root listing holds etc, and
                ' the remote menu has become enabled.
                Assert.Equal("/", f.txtInfoRemote.Text)
                Assert.Contains("etc", Nomi(f.olvREMOTE))
                Assert.True(f.TsMenuRemote.Enabled)
            Finally
                f.Dispose()
                File.Delete(xml)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RemoteFoldersAreEnteredAndLeft()
        ' Using with two resources disposes them in reverse order, so the form closes before s.
        Using s As New StandIns, f As frmEditorFTP = Editor(s)
            Apri(f.olvREMOTE, "etc")
            Apri(f.olvREMOTE, "enigma2")
            Assert.Equal("/etc/enigma2", f.txtInfoRemote.Text)
            Assert.Contains("lamedb", Nomi(f.olvREMOTE))
            ' Cartella superiore climbs one level and so does the ".." row; Home always returns to
            ' "/", even from /etc.
            f.TsMenuRemote_CartellaSuperiore.PerformClick()
            Assert.Equal("/etc", f.txtInfoRemote.Text)
            Assert.Contains("tuxbox", Nomi(f.olvREMOTE))
            Apri(f.olvREMOTE, "..")
            Assert.Equal("/", f.txtInfoRemote.Text)
            Apri(f.olvREMOTE, "etc")
            f.TsMenuRemote_Home.PerformClick()
            Assert.Equal("/", f.txtInfoRemote.Text)
            Assert.Contains("var", Nomi(f.olvREMOTE))
        End Using
    End Sub

    <Fact>
    Public Sub RemoteFoldersAndFilesAreCreatedRenamedAndDeleted()
        Using s As New StandIns, d As New Dialogs, f As frmEditorFTP = Editor(s)
            ' The answer is registered before the click, because the input box opens inside the
            ' click.
            d.Answer(Of frmInputBox)(Sub(i) Scrivi(i, "nuova"))
            f.TsMenuRemote_CreaCartella.PerformClick()
            Assert.True(Directory.Exists(Path.Combine(s.FtpRoot, "nuova")))
            ' These files are written straight into FtpRoot, so the remote pane shows them only
            ' after Refresh.
            File.WriteAllText(Path.Combine(s.FtpRoot, "nuova", "dentro.txt"), "x")
            File.WriteAllText(Path.Combine(s.FtpRoot, "file.txt"), "x")
            f.TsMenuRemote_Refresh.PerformClick()
            Seleziona(f.olvREMOTE, "nuova")
            d.Answer(Of frmInputBox)(Sub(i) Scrivi(i, "rinominata"))
            f.TsMenuRemote_Rinomina.PerformClick()
            ' The renamed folder still holds dentro.txt, which shows the rename moved the folder
            ' rather than creating a new one.
            Assert.True(File.Exists(Path.Combine(s.FtpRoot, "rinominata", "dentro.txt")))
            Seleziona(f.olvREMOTE, "rinominata", "file.txt")
            ' Deleting asks for confirmation through a message, so Messages(True) is set just
            ' before Elimina.
            d.Messages(True)
            ' A single Elimina removes both the folder, together with its contents, and the file.
            f.TsMenuRemote_Elimina.PerformClick()
            Assert.False(Directory.Exists(Path.Combine(s.FtpRoot, "rinominata")))
            Assert.False(File.Exists(Path.Combine(s.FtpRoot, "file.txt")))
            Assert.DoesNotContain("rinominata", Nomi(f.olvREMOTE))
        End Using
    End Sub

    <Fact>
    Public Sub UploadAndDownloadCopyFilesAndFolders()
        Using s As New StandIns
            ' The editor is disposed in the Finally, not by a Using, so the local folder is
            ' deleted only after the form is gone.
            Dim f = Editor(s)
            Dim locale = Cartella()
            Try
                ' caricaTabellaExplorer points the local pane at the folder. Upload and download
                ' then take their source or target from txtInfoRemote and txtInfoLocal.
                f.caricaTabellaExplorer(locale)
                Seleziona(f.olvLOCAL, "su", "a.txt")
                f.UploadFile(f.txtInfoRemote.Text)
                ' b.bin is compared byte for byte, which shows that the upload of su walked down
                ' into sotto.
                Assert.Equal(File.ReadAllBytes(Path.Combine(locale, "su", "sotto", "b.bin")), File.ReadAllBytes(Path.Combine(s.FtpRoot, "su", "sotto", "b.bin")))
                Assert.Equal("uno", File.ReadAllText(Path.Combine(s.FtpRoot, "a.txt")))
                Dim giu = Path.Combine(locale, "giu")
                Directory.CreateDirectory(giu)
                f.caricaTabellaExplorer(giu)
                Seleziona(f.olvREMOTE, "su", "a.txt")
                f.downloadFile(f.txtInfoLocal.Text)
                Assert.Equal(File.ReadAllBytes(Path.Combine(locale, "su", "sotto", "b.bin")), File.ReadAllBytes(Path.Combine(giu, "su", "sotto", "b.bin")))
                Assert.Equal("uno", File.ReadAllText(Path.Combine(giu, "a.txt")))
                ' From inside the remote "su", its subfolder "su" comes down with its name.
                File.WriteAllText(Path.Combine(s.FtpRoot, "su", "sotto", "c.txt"), "tre")
                ' After the move the remote tree is /su/su/c.txt. Downloading su from inside /su
                ' must create giu/su/c.txt, not giu/su/su.
                Directory.Move(Path.Combine(s.FtpRoot, "su", "sotto"), Path.Combine(s.FtpRoot, "su", "su"))
                Apri(f.olvREMOTE, "su")
                Seleziona(f.olvREMOTE, "su")
                f.downloadFile(f.txtInfoLocal.Text)
                Assert.Equal("tre", File.ReadAllText(Path.Combine(giu, "su", "c.txt")))
            Finally
                f.Dispose()
                Directory.Delete(locale, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DownloadTakesAllTheBytesOfAFileThatGrewAfterItWasListed()
        Using s As New StandIns
            Dim f = Editor(s)
            Dim locale = Cartella()
            Dim remoto = Path.Combine(s.FtpRoot, "cresce.bin")
            Try
                File.WriteAllBytes(remoto, {CByte(1)})
                f.TsMenuRemote_Refresh.PerformClick()
                ' The listing still shows the 1-byte size from the Refresh, but the file now has
                ' the 20000 bytes of b.bin. The download must read to the real end, not to the
                ' listed size.
                File.Copy(Path.Combine(locale, "su", "sotto", "b.bin"), remoto, True)
                f.caricaTabellaExplorer(locale)
                Seleziona(f.olvREMOTE, "cresce.bin")
                f.downloadFile(f.txtInfoLocal.Text)
                Assert.Equal(File.ReadAllBytes(remoto), File.ReadAllBytes(Path.Combine(locale, "cresce.bin")))
            Finally
                f.Dispose()
                Directory.Delete(locale, True)
            End Try
        End Using
    End Sub

    ''' <summary>The walk of a folder to download ends where a folder cannot be entered (here one
    ''' gone since it was listed), instead of listing the current folder in its place.</summary>
    <Fact>
    Public Sub FolderWalkStopsAtAFolderThatCannotBeEntered()
        Using s As New StandIns
            Dim ftp As New FTP_WinInet
            ' FTP_WinInet is used directly, without the form, to reach the recursive walk.
            Assert.True(ftp.FTPOpen("127.0.0.1", "root", "root", s.PortFtp, True, "", "", ""))
            Dim lista As New List(Of file_trasf_Ftp)
            ' /sparita does not exist on the server. The walk runs in a task limited to 20
            ' seconds, so a walk that never ends fails the check instead of hanging. An empty list
            ' shows that the current folder was not listed in its place.
            Assert.True(Task.Run(Sub() ftp.ftpDirectoryListRecurs(Path.GetTempPath(), "/", "/sparita", lista)).Wait(20000))
            Assert.Empty(lista)
        End Using
    End Sub

    ''' <summary>A local file that cannot be written (a folder holds its name) is reported, not taken for done.</summary>
    <Fact>
    Public Sub DownloadThatCannotWriteTheLocalFileSaysSo()
        Using s As New StandIns, d As New Dialogs
            d.Messages(False)
            Dim f = Editor(s)
            Dim locale = Cartella()
            Try
                File.WriteAllText(Path.Combine(s.FtpRoot, "x.txt"), "x")
                ' A folder named x.txt in the local folder makes writing the downloaded file fail.
                Directory.CreateDirectory(Path.Combine(locale, "x.txt"))
                f.TsMenuRemote_Refresh.PerformClick()
                f.caricaTabellaExplorer(locale)
                Seleziona(f.olvREMOTE, "x.txt")
                f.downloadFile(f.txtInfoLocal.Text)
                ' Exactly one message must come for the failed write.
                Assert.Single(d.Texts)
            Finally
                f.Dispose()
                Directory.Delete(locale, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DragAndDropUploadsDownloadsAndMoves()
        Using s As New StandIns
            Dim f = Editor(s)
            Dim locale = Cartella()
            Try
                f.caricaTabellaExplorer(locale)
                Seleziona(f.olvLOCAL, "a.txt")
                ' Dropping local a.txt on the remote row var uploads it into /var.
                Trascina(f, f.olvLOCAL, f.olvREMOTE, "var")
                Assert.Equal("uno", File.ReadAllText(Path.Combine(s.FtpRoot, "var", "a.txt")))
                Apri(f.olvREMOTE, "var")
                Seleziona(f.olvREMOTE, "a.txt")
                ' The drop from the remote pane onto its own tuxbox row puts a.txt in /var/tuxbox.
                Trascina(f, f.olvREMOTE, f.olvREMOTE, "tuxbox")
                Assert.True(File.Exists(Path.Combine(s.FtpRoot, "var", "tuxbox", "a.txt")))
                Apri(f.olvREMOTE, "..")
                Seleziona(f.olvREMOTE, "etc")
                ' Dropping the remote etc on the local row su downloads the whole tree, down to
                ' etc/enigma2/lamedb.
                Trascina(f, f.olvREMOTE, f.olvLOCAL, "su")
                Assert.True(File.Exists(Path.Combine(locale, "su", "etc", "enigma2", "lamedb")))
                Seleziona(f.olvLOCAL, "a.txt")
                ' A local drop onto su puts a.txt into su.
                Trascina(f, f.olvLOCAL, f.olvLOCAL, "su")
                Assert.True(File.Exists(Path.Combine(locale, "su", "a.txt")))
            Finally
                f.Dispose()
                Directory.Delete(locale, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PermissionsAreChanged()
        Using s As New StandIns, d As New Dialogs, f As frmEditorFTP = Editor(s)
            Apri(f.olvREMOTE, "etc")
            Apri(f.olvREMOTE, "enigma2")
            Seleziona(f.olvREMOTE, "lamedb")
            d.Answer(Of frmEditorFTP_Permessi)(Sub(p)
                                                   p.txtOttale.Text = "600"
                                                   ' Setting Text raises no KeyUp, so KeyUp is raised
                                                   ' by hand for the dialog to react to the typed octal
                                                   ' value before Salva.
                                                   Evento(p.txtOttale, "OnKeyUp", New KeyEventArgs(Keys.D0))
                                                   p.btSalva.PerformClick()
                                               End Sub)
            f.tsmREMOTE_AttributiFile.PerformClick()
            ' stat -c %a prints the file's permission bits in octal, so "600" shows the mode
            ' reached the file on disk.
            Dim stat = Process.Start(New ProcessStartInfo("stat", "-c %a " & Path.Combine(s.FtpRoot, "etc", "enigma2", "lamedb")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Equal("600", stat.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsFilesAndOpensTheirFolder()
        Using s As New StandIns, d As New Dialogs, f As frmEditorFTP = Editor(s)
            Dim trovati As New List(Of String)
            Dim grande As Long
            ' SetLength makes a 3 GiB file without writing it. Its size, 3 × 1024 × 1024 × 1024 =
            ' 3221225472, is above 2147483647, so the reported size must survive beyond the Int32
            ' range.
            Using fs = File.Create(Path.Combine(s.FtpRoot, "etc", "enigma2", "grande.tv")) : fs.SetLength(3L * 1024 * 1024 * 1024) : End Using
            d.Answer(Of frmEditorFTP_Ricerca)(Sub(r)
                                                  r.txtMask.Text = "*.tv"
                                                  r.btStart.PerformClick()
                                                  ' The search runs on bwRicerca, so messages are
                                                  ' pumped until the worker has finished and the
                                                  ' results list is enabled again.
                                                  Do While r.bwRicerca.IsBusy OrElse Not r.olvRisultati.Enabled
                                                      Application.DoEvents()
                                                  Loop
                                                  trovati.AddRange(r.olvRisultati.Objects.Cast(Of file_trasf_Ftp).Select(Function(x) x.pathremote))
                                                  grande = r.olvRisultati.Objects.Cast(Of file_trasf_Ftp).Single(Function(x) x.pathremote = "/etc/enigma2/grande.tv").size
                                                  ' Double-clicking the first result makes the editor
                                                  ' open that file's folder, which the checks below
                                                  ' find as /etc/enigma2.
                                                  r.olvRisultati.SelectedIndex = 0
                                                  Evento(r.olvRisultati, "OnDoubleClick", EventArgs.Empty)
                                              End Sub)
            f.TsMenuRemote_Search.PerformClick()
            Assert.Contains("/etc/enigma2/userbouquet.favourites.tv", trovati)
            Assert.DoesNotContain("/etc/enigma2/lamedb", trovati)
            Assert.Equal(3221225472L, grande)
            Assert.Equal("/etc/enigma2", f.txtInfoRemote.Text)
            Assert.Contains("bouquets.tv", Nomi(f.olvREMOTE))
        End Using
    End Sub

    <Fact>
    Public Sub RemoteFileIsEditedWithTheConfiguredEditor()
        Using s As New StandIns
            ' The script is put beside FtpRoot, not inside it, so it never shows in the remote
            ' listing. It appends "modificato" to the file it is given.
            Dim editore = s.FtpRoot & "-editor.sh"
            File.WriteAllText(editore, "#!/bin/sh" & vbLf & "sleep 1; echo modificato >> ""$1""" & vbLf)
            Process.Start("chmod", "+x " & editore).WaitForExit()
            Dim f = Editor(s)
            Try
                ' FTP_pathEditor in the registry names the program that ModificaFile runs.
                Registry.CurrentUser.CreateSubKey("eSettings+").SetValue("FTP_pathEditor", editore)
                Apri(f.olvREMOTE, "etc")
                Apri(f.olvREMOTE, "tuxbox")
                Seleziona(f.olvREMOTE, "satellites.xml")
                f.tsmREMOTE_ModificaFile.PerformClick()
                ' The appended line on the server shows that the edited copy was written back to
                ' the remote file.
                Assert.EndsWith("modificato" & vbLf, File.ReadAllText(Path.Combine(s.FtpRoot, "etc", "tuxbox", "satellites.xml")))
            Finally
                f.Dispose()
                File.Delete(editore)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LocalPaneCreatesRenamesEditsAndDeletes()
        Using s As New StandIns, d As New Dialogs
            Dim f = Editor(s)
            Dim locale = Cartella()
            Try
                f.caricaTabellaExplorer(locale)
                d.Answer(Of frmInputBox)(Sub(i) Scrivi(i, "nuova"))
                f.TsMenuLocal_CreaCartella.PerformClick()
                Seleziona(f.olvLOCAL, "nuova")
                d.Answer(Of frmInputBox)(Sub(i) Scrivi(i, "rinominata"))
                f.TsMenuLocal_Rinomina.PerformClick()
                Assert.True(Directory.Exists(Path.Combine(locale, "rinominata")))
                ' pathEditor holds arguments too. With the file path appended, truncate cuts a.txt
                ' to 2 bytes, so "uno" becomes "un".
                f.pathEditor = "/usr/bin/truncate -s 2"
                Seleziona(f.olvLOCAL, "a.txt")
                f.tsmLOCAL_ModificaFile.PerformClick()
                Assert.Equal("un", File.ReadAllText(Path.Combine(locale, "a.txt")))
                Seleziona(f.olvLOCAL, "rinominata", "a.txt")
                d.Messages(True)
                f.TsMenuLocal_Elimina.PerformClick()
                ' After the delete only ".." and su are left in the local folder.
                Assert.Equal({"..", "su"}, Nomi(f.olvLOCAL))
                Apri(f.olvLOCAL, "su")
                Assert.Contains("sotto", Nomi(f.olvLOCAL))
                f.TsMenuLocal_CartellaSuperiore.PerformClick()
                ' From su, Cartella superiore brings the pane back to the folder it started on.
                Assert.Equal(locale, f.txtInfoLocal.Text)
            Finally
                f.Dispose()
                Directory.Delete(locale, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoginAndPreferencesSaveTheirSettings()
        Using s As New StandIns, d As New Dialogs
            Dim f = Editor(s)
            Dim xml = Application.StartupPath & "\setting.xml"
            Try
                d.Answer(Of frmEditorFTP_Preferenze)(Sub(p)
                                                         p.txtPathEditor.Text = "/usr/bin/touch"
                                                         p.btSalva.PerformClick()
                                                     End Sub)
                d.Answer(Of frmEditorFTP_Login)(Sub(l)
                                                    ' The first entry of the login list is selected, and
                                                    ' the fields then describe a new profile "salvato"
                                                    ' that Salva writes to setting.xml.
                                                    l.lbProfili.SelectedIndex = 0
                                                    l.txtProfilo.Text = "salvato"
                                                    l.txtHost.Text = "127.0.0.1"
                                                    l.txtUser.Text = "root"
                                                    l.txtPassword.Text = "root"
                                                    l.txtPort.Text = s.PortFtp.ToString
                                                    l.btSalva.PerformClick()
                                                    ' Preferenze opens once this answer is over, so that its own answer comes.
                                                    l.BeginInvoke(Sub()
                                                                      l.btPreferenze.PerformClick()
                                                                      l.btClose.PerformClick()
                                                                  End Sub)
                                                End Sub)
                f.btLogin.PerformClick()
                Dim salvati As List(Of rec_setting) = deserializeXML(xml, "rec_setting")
                ' The saved profile keeps the port as text, so the comparison uses
                ' PortFtp.ToString.
                Assert.Equal(s.PortFtp.ToString, salvati.Single(Function(p) p.profilo = "salvato").Port)
                Assert.Equal("/usr/bin/touch", Registry.CurrentUser.OpenSubKey("eSettings+").GetValue("FTP_pathEditor"))
                ' After login the editor has the saved profile selected and has taken the editor
                ' path from the preferences.
                Assert.Equal("salvato", f.tb_Setting(f.cbProfili.SelectedIndex).profilo)
                Assert.Equal("/usr/bin/touch", f.pathEditor)
            Finally
                f.Dispose()
                File.Delete(xml)
            End Try
        End Using
    End Sub

End Class
