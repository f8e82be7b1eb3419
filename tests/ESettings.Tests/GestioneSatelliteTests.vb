Imports BrightIdeasSoftware

''' <summary>
''' Strumenti > Gestione satellite on the sample: the tree of satellites, transponders and channels;
''' a satellite and a transponder edited in the property grid (each row with the editor of its
''' type), a satellite and a transponder added, a transponder and a satellite deleted with their
''' channels and favourites; the transponders rebuilt from the channels.
''' </summary>
<Collection("Programma")>
Public Class GestioneSatelliteTests

    ''' <summary>
    ''' Only the rows that t.Items currently holds are searched, so a satellite's transponders are
    ''' found only after it has been expanded. First throws when no row's text matches, which makes
    ''' the test fail at that step.
    ''' </summary>
    Private Shared Function Riga(t As TreeListView, testo As String) As Object
        Return Enumerable.Range(0, t.Items.Count).Select(Function(i) t.GetItem(i).RowObject).First(Function(o) CStr(o.olvRoot) = testo)
    End Function

    ''' <summary>
    ''' Takes the text of every shown row in display order, so the result depends on which nodes
    ''' were expanded when it ran.
    ''' </summary>
    Private Shared Function Righe(t As TreeListView) As List(Of String)
        Return Enumerable.Range(0, t.Items.Count).Select(Function(i) CStr(t.GetItem(i).RowObject.olvRoot)).ToList
    End Function

    <Fact>
    Public Sub EditAddAndDeleteSatellitesAndTransponders()
        Dim f = AvviaConCampione()
        ' albero gets a snapshot of the tree taken partway through the session. editori collects
        ' the type names of the controls handed to the callbacks, in the order the rows are
        ' visited.
        Dim albero As New List(Of String), editori As New List(Of String)
        Using d As New Dialogs
            d.Messages(False)
            ' The answer is registered before the menu click below opens the dialog. BeginInvoke
            ' posts the steps to the UI thread, so they run later from the message loop while the
            ' dialog is open.
            d.Answer(Of frmModifcaSatellite)(
                Sub(m) m.BeginInvoke(
                    Sub()
                        Dim t = m.TreeListView1, griglia = m.ObjectListView1
                        ' The satellite: rename it; its position has a number editor.
                        t.SelectedObject = Riga(t, "13.0E Hot Bird 13B/13C/13E")
                        ' Row 0 of the property grid is the name and row 1 the position. Once
                        ' saved, the rename shows in the tree, so the satellite is looked up by
                        ' its new name afterwards.
                        ModificaCella(griglia, 0, Sub(c) c.Text = "Hot Bird 13E")
                        ModificaCella(griglia, 1, Sub(c) editori.Add(c.GetType.Name))
                        m.btSalva.PerformClick()
                        ' A transponder: tune it elsewhere.
                        t.Expand(Riga(t, "Hot Bird 13E"))
                        ' Transponders are found only under an expanded satellite, so this lookup
                        ' relies on the Expand just above.
                        t.SelectedObject = Riga(t, "10992000")
                        ModificaCella(griglia, 3, Sub(c) c.Text = "10993000")
                        ' Rows 5, 12, 14 and 17 only report their editor types. These join the
                        ' position's NumericUpDown in the order the editor assertion expects.
                        For Each r In {5, 12, 14, 17}
                            ModificaCella(griglia, r, Sub(c) editori.Add(c.GetType.Name))
                        Next
                        m.btSalva.PerformClick()
                        ' Both levels are expanded before the snapshot. It then holds Hot Bird,
                        ' the retuned transponder with its three channels, and then the other
                        ' transponder and Astra, both collapsed.
                        t.Expand(Riga(t, "Hot Bird 13E"))
                        t.Expand(Riga(t, "10993000"))
                        albero.AddRange(Righe(t))
                        ' A new satellite at 7.0E and a transponder on it.
                        m.btAggiungiSat.PerformClick()
                        ModificaCella(griglia, 0, Sub(c) c.Text = "Eutelsat 7A")
                        ' Position is typed in tenths of a degree: 70 for 7.0E, just as Hot Bird
                        ' is at 130 and Astra at 192 in the third test.
                        ModificaCella(griglia, 1, Sub(c) c.Text = "70")
                        m.btSalva.PerformClick()
                        t.SelectedObject = Riga(t, "Eutelsat 7A")
                        ' The new transponder is added under the satellite selected just before.
                        m.btAggiungiTP.PerformClick()
                        ModificaCella(griglia, 3, Sub(c) c.Text = "10721000")
                        ModificaCella(griglia, 4, Sub(c) c.Text = "22000000")
                        ' Row 5, polarization, is edited through a ComboBox, as the recorded
                        ' editor types show, so the control is cast to set its text.
                        ModificaCella(griglia, 5, Sub(c) DirectCast(c, ComboBox).Text = "H")
                        m.btSalva.PerformClick()
                        ' Hot Bird's second transponder, then the whole of Astra, deleted.
                        t.Expand(Riga(t, "Hot Bird 13E"))
                        ' Deleting this transponder takes its channel with it. Hot Bird has four
                        ' channels, as the next test counts, and only the three on 10993000 are
                        ' left at the end.
                        t.SelectedObject = Riga(t, "11034000")
                        m.btCancellaTP.PerformClick()
                        t.SelectedObject = Riga(t, "19.2E Astra 1KR/1L/1M/1N")
                        ' Deleting the whole satellite also removes Astra's transponder records
                        ' and channels; nothing at 192 is left in either list checked below.
                        m.btEliminaSat.PerformClick()
                        m.btChiudi.PerformClick()
                    End Sub))
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_GestioneSatellite)
        End Using

        Assert.Equal({"Hot Bird 13E", "10993000", "Rai 1", "Rai 2", "Rai Radio 1", "11034000", "19.2E Astra 1KR/1L/1M/1N"}, albero)
        ' Position: number; polarization: list; LNB power: number; tone burst: text; LNB low: number.
        Assert.Equal({"NumericUpDown", "ComboBox", "NumericUpDown", "TextBox", "NumericUpDown"}, editori)
        Assert.Equal({"Rai 1", "Rai 2", "Rai Radio 1"}, tb_ListaCanaliGenerali.Select(Function(c) c.NomeCanale))
        Assert.All(tb_ListaCanaliGenerali, Sub(c)
                                               Assert.Equal("Hot Bird 13E", c.NomeSatellite)
                                               ' Every remaining channel carries both the renamed
                                               ' satellite and the edited frequency.
                                               Assert.Equal(10993000, c.frequency)
                                           End Sub)
        ' The satellite list holds one record per transponder. The satellite added before it had a
        ' transponder is its own record with frequency 0.
        Assert.Equal({"Hot Bird 13E 10993000", "Eutelsat 7A 0", "Eutelsat 7A 10721000"},
                     tb_ListaSatelliti.Select(Function(s) s.SatName & " " & s.frequency))
        ' The last record is the added transponder. It carries its satellite's position, 70, along
        ' with its own polarization and symbol rate.
        Dim nuovo = tb_ListaSatelliti.Last
        Assert.Equal(70, nuovo.position)
        Assert.Equal("H", nuovo.polarization)
        Assert.Equal(22000000, nuovo.symbol_rate)
        ' The favourites left are the bouquets' markers (no channel) and channels still listed.
        Assert.Equal({"Rai 1", "Rai 2", "Rai Radio 1"}, From p In tb_ListaPreferiti Where p.idChannel <> -1
                                         Select tb_ListaCanaliGenerali.Single(Function(c) c.id = p.idChannel).NomeCanale)
        Assert.Equal(3, f.OlvListaCanali.Items.Count)
    End Sub

    <Fact>
    Public Sub UnsavedEditIsSavedWhenTheTreeIsClicked()
        Dim f = AvviaConCampione()
        Dim selezionata As String = Nothing
        Using d As New Dialogs
            d.Messages(True)
            d.Answer(Of frmModifcaSatellite)(
                Sub(m) m.BeginInvoke(
                    Sub()
                        Dim t = m.TreeListView1
                        t.SelectedObject = Riga(t, "13.0E Hot Bird 13B/13C/13E")
                        ModificaCella(m.ObjectListView1, 0, Sub(c) c.Text = "Hot Bird 13E")
                        ' These are the bounds of the second shown row, Astra, since satellites
                        ' are listed collapsed. The press lands 20 pixels in and 5 down, inside
                        ' that row, while the rename is still unsaved.
                        Dim astra = t.GetItem(1).Bounds
                        Mouse(t, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, astra.X + 20, astra.Y + 5, 0))
                        ' Read right after the press; the assertions show that the selection
                        ' stayed on the renamed satellite rather than moving to Astra.
                        selezionata = t.SelectedObject.olvRoot
                        m.btChiudi.PerformClick()
                    End Sub))
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_GestioneSatellite)
            ' Exactly one message, msg016, was shown during the whole session.
            Assert.Equal({msg016}, d.Texts)
        End Using
        Assert.Equal("Hot Bird 13E", selezionata)
        ' The rename was saved by the click: all four Hot Bird channels carry the new name.
        Assert.Equal(4, tb_ListaCanaliGenerali.Where(Function(c) c.NomeSatellite = "Hot Bird 13E").Count)
    End Sub

    <Fact>
    Public Sub TranspondersAreAddedAndRebuiltFromTheChannels()
        Dim f = AvviaConCampione()
        ' A list whose Astra transponder record is missing, as after reading a lamedb alone.
        tb_ListaSatelliti.RemoveAll(Function(s) s.frequency = 11494000)
        Dim dopoAggiungi As List(Of String) = Nothing
        Using d As New Dialogs
            d.Messages(False)
            d.Answer(Of frmModifcaSatellite)(
                Sub(m) m.BeginInvoke(
                    Sub()
                        ' Adds the transponders found in the channels but missing from the list.
                        ' The first message ends with the count, 1, which is Astra's.
                        m.btaggiungiSatellite.PerformClick()
                        dopoAggiungi = tb_ListaSatelliti.Select(Function(s) s.position & " " & s.frequency & " " & s.polarization).ToList
                        ' Rebuilds the list from the channels; the second message reports three
                        ' records inserted, one per transponder.
                        m.btcreaSatellite.PerformClick()
                        m.btChiudi.PerformClick()
                    End Sub))
            Menu(f.MenuStrip1_Strumenti, f.MenuStrip1_Strumenti_GestioneSatellite)
            Assert.Equal(2, d.Texts.Count)
            Assert.EndsWith(": 1", d.Texts(0))
            Assert.Equal("Record inseriti : 3", d.Texts(1))
        End Using
        ' After the add, Astra's record is at the end with only its position, frequency and
        ' polarization checked, before the rebuild.
        Assert.Equal({"130 10992000 V", "130 11034000 V", "192 11494000 H"}, dopoAggiungi)
        ' The rebuilt records carry each satellite's full name, symbol rate and FEC.
        Assert.Equal({"13.0E Hot Bird 13B/13C/13E 10992000 27500000 3/4",
                      "13.0E Hot Bird 13B/13C/13E 11034000 27500000 3/4",
                      "19.2E Astra 1KR/1L/1M/1N 11494000 22000000 7/8"},
                     tb_ListaSatelliti.Select(Function(s) s.SatName & " " & s.frequency & " " & s.symbol_rate & " " & s.fec_inner))
    End Sub

End Class
