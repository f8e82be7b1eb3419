Imports System.IO

''' <summary>
''' What a user does in the tests of profiles, satellite manager, compare and statistics, from the
''' program's start: open a menu of the main form, pick a folder in File > Leggi da file (the
''' Enigma2 sample settings of data/receiver/ftp/etc in one folder), edit a cell of a property grid.
''' </summary>
Friend Module Utente

    ''' <summary>
    ''' A folder beside the test data holding the sample lamedb, bouquets, blacklist and
    ''' satellites.xml, made afresh. It is kept: File > Leggi da file opens on the folder it loaded last.
    ''' </summary>
    Function CartellaE2() As String
        Dim etc = Path.Combine(StandIns.DataDir, "receiver", "ftp", "etc")
        Dim cartella = Path.GetFullPath(Path.Combine(StandIns.DataDir, "..", "campione-e2"))
        If Directory.Exists(cartella) Then Directory.Delete(cartella, True)
        StandIns.CopyTree(Path.Combine(etc, "enigma2"), cartella)
        File.Copy(Path.Combine(etc, "tuxbox", "satellites.xml"), Path.Combine(cartella, "satellites.xml"))
        Return cartella
    End Function

    ''' <summary>The folder the next file dialog opens on, as its tree writes it ("\tmp\x").</summary>
    Sub Cartella(dir As String)
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("eSettings+", True).SetValue("Filepath", Replace(dir, "/", "\"))
    End Sub

    ''' <summary>Answers frmCaricaFile: the format (Enigma2 v4 unless given), the folder selected, Carica.</summary>
    Sub ScegliCartella(d As Dialogs, cartella As String, Optional formato As Integer = SettingType.Enigma2_V4)
        d.Answer(Of frmCaricaFile)(Sub(c)
                                        c.cbSettings.SelectedIndex = formato
                                        c.TreeView1.Nodes.Clear()
                                        c.TreeView1.SelectedNode = c.TreeView1.Nodes.Add(cartella)
                                        c.btSalva.PerformClick()
                                    End Sub)
    End Sub

    ''' <summary>
    ''' Opens a menu of the main form and clicks one of its buttons, as a user does: first the program
    ''' goes idle, as it does between two clicks (which enables the windows a dialog left disabled).
    ''' </summary>
    Sub Menu(voce As Button, comando As Button)
        Application.RaiseIdle(EventArgs.Empty)
        voce.PerformClick()
        Application.DoEvents()
        comando.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks a button of a dialog as a user does after a dialog opened from it has closed: the
    ''' program goes idle first.
    ''' </summary>
    Sub Clic(bottone As Button)
        Application.RaiseIdle(EventArgs.Empty)
        bottone.PerformClick()
    End Sub

    ''' <summary>The program started, with the Enigma2 sample loaded into it.</summary>
    Function AvviaConCampione() As eSettings
        Dim f = Programma.Principale
        Using d As New Dialogs
            ScegliCartella(d, CartellaE2())
            Menu(f.MenuStrip1_File, f.MenuStrip1_File_LeggiDaFile)
        End Using
        Return f
    End Function

    ''' <summary>
    ''' The registry as the start on a fresh one leaves it (HKCU\eSettings+ with its Default profile,
    ''' in Italian), and the main form in Italian again, holding the new key as it holds the one of
    ''' its start (the profile window's Chiudi replaces the key, as this does).
    ''' </summary>
    Sub RegistroNuovo()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("eSettings+", False)
        Dim chiave As Microsoft.Win32.RegistryKey = Nothing
        InizializzaRegistro(chiave)
        Dim f = Programma.Principale
        GetType(eSettings).GetField("regKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, chiave)
        s_Lingua = "Italiano"
        f.ImpostaLingua()
    End Sub

    ''' <summary>
    ''' Clicks the value cell (third column) of a property grid's row as a user does, hands the editor
    ''' the grid opens to imposta (which sets its value), then clicks the row again to end the edit.
    ''' </summary>
    Sub ModificaCella(griglia As BrightIdeasSoftware.ObjectListView, riga As Integer, imposta As Action(Of Control))
        Dim cella = griglia.Items(riga).SubItems(2).Bounds
        Dim punto As New MouseEventArgs(MouseButtons.Left, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0)
        Mouse(griglia, "OnMouseUp", punto)
        imposta(griglia.Controls(0))
        Mouse(griglia, "OnMouseDown", punto)
    End Sub

    ''' <summary>Raises a mouse event (OnMouseDown, OnMouseUp) on a control as the mouse would.</summary>
    Sub Mouse(c As Control, evento As String, e As MouseEventArgs)
        GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

End Module
