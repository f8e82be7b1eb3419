Imports System.IO
Imports System.Reflection
Imports BrightIdeasSoftware

''' <summary>
''' The main window's three lists on small settings built here: the channel list (filters,
''' tooltip, edits, flags, export, IPTV), the bouquets and the favourites of the chosen bouquet.
''' </summary>
<Collection("Programma")>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a fresh instance for each test, so each test gets its own uniquely named
    ''' temporary folder for the files it exports and imports.
    ''' </summary>
    Private ReadOnly cartella As String = Path.Combine(Path.GetTempPath, "mainwin-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(cartella)
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything written into it once the test ends.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(cartella, True)
    End Sub

    ''' <summary>
    ''' The TV and radio flags come from tipo, where 0 is TV and 1 is radio. The namespace is
    ''' 00820000 for position 130 and 00C00000 otherwise. The service type is 25 for HD and tipo + 1
    ''' otherwise, so Rai 1 gets 1, Rai Radio 1 gets 2 and Das Erste HD gets 25. Every channel
    ''' shares NID 318, the same transponder values and a single audio pid.
    ''' </summary>
    Private Shared Function Canale(id As Integer, nome As String, pos As Integer, sat As String, tipo As Integer, sid As Integer, tid As Integer, Optional hd As Boolean = False) As ListaCanali
        Return New ListaCanali With {.id = id, .NomeCanale = nome, .satPos = pos, .NomeSatellite = sat, .typeCanale = tipo, .TV = tipo = 0, .radio = tipo = 1,
                                     .SID = sid, .TID = tid, .NID = 318, .NameSpaces = If(pos = 130, "00820000", "00C00000"), .frequency = 10992,
                                     .Polarization = "V", .SymRate = 27500, .FEC = "3/4", .Servicetype = If(hd, 25, tipo + 1), .HD = hd,
                                     .Audio_pid = "640;", .Audio_type = ";", .Audio_Lang = ";"}
    End Function

    ''' <summary>
    ''' With no channel, the entry has idChannel, satPos, SID and FavoriteType set to -1, satellite
    ''' "-1", and its name taken from nome. With a channel, these values are copied from it and
    ''' FavoriteType is 1. Each bouquet here starts with such a channel-less entry with an empty
    ''' name, which the favourites list does not show. A named one, such as Notizie, is a marker.
    ''' </summary>
    Private Shared Function Preferito(bouquet As Integer, nomeBouquet As String, tipo As Integer, id As Integer, Optional c As ListaCanali = Nothing, Optional nome As String = "") As ListaPreferiti
        Return New ListaPreferiti With {.IDBouquet = bouquet, .BouquetName = nomeBouquet, .TypeBouquet = tipo, .IDPreferiti = id,
                                        .idChannel = If(c Is Nothing, -1, c.id), .CanaleName = If(c Is Nothing, nome, c.NomeCanale),
                                        .satPos = If(c Is Nothing, -1, c.satPos), .NomeSatellite = If(c Is Nothing, "-1", c.NomeSatellite),
                                        .SID = If(c Is Nothing, -1, c.SID), .FavoriteType = If(c Is Nothing, -1, 1)}
    End Function

    ''' <summary>
    ''' The started program with two satellites, four channels and two bouquets (ids 5 and 9, as
    ''' left by edits): "Preferiti" holds Rai 1, the marker "Notizie" and Das Erste HD, "Radio"
    ''' holds Rai Radio 1. Loaded as the readers leave them, then shown by CaricaGrigliaCanali.
    ''' </summary>
    Private Shared Function Carica() As eSettings
        Dim f = Programma.Principale
        Application.RaiseIdle(EventArgs.Empty)
        ' The setting type and both list positions live outside the form's fields, so each load
        ' sets them again to known starting values; Enigma2_V4 sets no bouquet limit.
        s_Setting_Corrente = SettingType.Enigma2_V4
        pos_ListaBouquet = 0
        pos_ListaPreferiti = -1
        tb_ListaSatelliti = New List(Of ListaSatelliti) From {
            New ListaSatelliti With {.id = 1, .SatName = "13.0E Hot Bird", .position = 130, .frequency = 10992},
            New ListaSatelliti With {.id = 2, .SatName = "19.2E Astra", .position = 192, .frequency = 11494}}
        Dim rai1 = Canale(1, "Rai 1", 130, "13.0E Hot Bird", 0, 3401, 5000)
        Dim radio1 = Canale(2, "Rai Radio 1", 130, "13.0E Hot Bird", 1, 3412, 5000)
        Dim erste = Canale(3, "Das Erste HD", 192, "19.2E Astra", 0, 10301, 1089, True)
        Dim zdf = Canale(4, "ZDF HD", 192, "19.2E Astra", 0, 11110, 1089, True)
        tb_ListaCanaliGenerali = New List(Of ListaCanali) From {rai1, radio1, erste, zdf}
        ' Loading renumbers the bouquet ids 5 and 9 to 0 and 1, in list order.
        tb_ListaPreferiti = New List(Of ListaPreferiti) From {
            Preferito(5, "Preferiti", 0, 0), Preferito(5, "Preferiti", 0, 1, rai1), Preferito(5, "Preferiti", 0, 2, nome:="Notizie"),
            Preferito(5, "Preferiti", 0, 3, erste), Preferito(9, "Radio", 1, 4), Preferito(9, "Radio", 1, 5, radio1)}
        f.CaricaGrigliaCanali()
        Return f
    End Function

    ''' <summary>
    ''' Reads NomeCanale late-bound from every model in Objects, in list order.
    ''' </summary>
    Private Shared Function Nomi(olv As ObjectListView) As String()
        Return olv.Objects.Cast(Of Object).Select(Function(r) CStr(r.NomeCanale)).ToArray
    End Function

    Private Shared Function Bouquet(f As eSettings) As String()
        Return f.olvListaBouquet.Objects.Cast(Of Object).Select(Function(r) CStr(r.BouquetName)).ToArray
    End Function

    ''' <summary>Dialogs that answer every question with yes and close every message.</summary>
    Private Shared Function Risposte() As Dialogs
        Return New Dialogs().Answer(Of frmMessageBox)(Sub(m) CType(If(m.btSalva.Visible, m.btSalva, m.btChiudi), Button).PerformClick())
    End Function

    ''' <summary>Raises a protected event method of a control (OnMouseUp, OnKeyUp...) as Windows would.</summary>
    Private Shared Sub Evento(c As Control, metodo As String, e As EventArgs)
        ' The method is looked up on Control, where OnMouseDown, OnMouseUp, OnKeyUp and
        ' OnDoubleClick are declared. Invoking it dispatches to the control's override, so
        ' ObjectListView's own handling runs. A name not found there makes GetMethod return
        ' Nothing, and the Invoke call then fails.
        GetType(Control).GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>A click on a row of a list: it is selected, then the mouse goes up over it.</summary>
    Private Shared Sub Clic(olv As ObjectListView, riga As Integer)
        ' The row is chosen through SelectedIndex before the press; the point 5,5 passed with both
        ' events is the same for every row.
        olv.SelectedIndex = riga
        Evento(olv, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Evento(olv, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>Drops the models on a row of a list (Nothing: on the empty background), as its drop sink does.</summary>
    Private Shared Sub Rilascia(olv As ObjectListView, da As ObjectListView, modelli As IList, riga As Integer, dove As DropTargetLocation)
        ' A negative riga gives no target model, as for a drop on the empty background; otherwise
        ' the target is that row's model.
        Dim e As New ModelDropEventArgs With {.SourceListView = da, .SourceModels = modelli, .DropTargetIndex = riga, .DropTargetLocation = dove,
                                              .TargetModel = If(riga < 0, Nothing, olv.GetItem(riga).RowObject)}
        ' RaiseModelDropped is reached by reflection because it is not public; the list's
        ' ModelDropped handlers then run as they would for a real drop.
        GetType(ObjectListView).GetMethod("RaiseModelDropped", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(olv, {e})
        ' Every drop here must come back marked handled, including refused ones, as the limits
        ' test shows.
        Assert.True(e.Handled)
    End Sub

    <Fact>
    Public Sub ChannelsFilteredBySatelliteAndTypeWithTheirTotals()
        Dim f = Carica()
        Assert.Equal({"Rai 1", "Rai Radio 1", "Das Erste HD", "ZDF HD"}, Nomi(f.OlvListaCanali))
        ' Index 2 keeps only Astra's channels; index 0, set below, lets every satellite through
        ' again.
        f.cbsatelliti.SelectedIndex = 2
        Assert.Equal({"Das Erste HD", "ZDF HD"}, Nomi(f.OlvListaCanali))
        Assert.Equal("2", f.tss_Tot_Canali_in_lista.Text)
        f.cbsatelliti.SelectedIndex = 0
        ' Type index 2 keeps only the radio channels.
        f.cbTipo.SelectedIndex = 2
        Assert.Equal({"Rai Radio 1"}, Nomi(f.OlvListaCanali))
        ' The in-list total follows the filter, but the TV, radio, data and IPTV totals count the
        ' whole list: 3 TV channels are counted while only the radio one is shown.
        Assert.Equal({"3", "1", "0", "0"}, {f.tss_Tot_Canali_TV.Text, f.tss_Tot_Canali_Radio.Text, f.tss_Tot_Canali_Dati.Text, f.tss_Tot_Canali_IPTV.Text})
    End Sub

    <Fact>
    Public Sub BouquetsNumberedInListOrderAndAClickShowsTheirFavourites()
        Dim f = Carica()
        Assert.Equal({"Preferiti", "Radio"}, Bouquet(f))
        ' The six entries now carry ids 0 and 1, the bouquets' positions in the list, instead of 5
        ' and 9.
        Assert.Equal({0, 0, 0, 0, 1, 1}, tb_ListaPreferiti.Select(Function(p) p.IDBouquet))
        Assert.Equal("2", f.tss_Tot_Bouquet.Text)
        ' The first bouquet shows at the start: the marker has no satellite and is red.
        Assert.Equal({"Rai 1", "Notizie", "Das Erste HD"}, Nomi(f.olvListaPreferiti))
        ' possat is built from the position: 130 gives 13E without the .0, and 192 gives 19.2E.
        ' The marker has no position.
        Assert.Equal({"13E", "", "19.2E"}, f.olvListaPreferiti.Objects.Cast(Of Object).Select(Function(r) CStr(r.possat)))
        Assert.Equal(Color.Red, f.olvListaPreferiti.GetItem(1).ForeColor)
        ' The favourites total counts channels only, so the marker Notizie is left out of the 2.
        Assert.Equal("2", f.tss_Tot_CanaliPreferiti.Text)
        ' Clicking the second bouquet moves pos_ListaBouquet to 1 and lists its single favourite.
        Clic(f.olvListaBouquet, 1)
        Assert.Equal(1, pos_ListaBouquet)
        Assert.Equal({"Rai Radio 1"}, Nomi(f.olvListaPreferiti))
        Assert.Equal("1", f.tss_Tot_CanaliPreferiti.Text)
        ' The handlers select pos_ListaBouquet again after an edit, and its favourites show.
        f.olvListaBouquet.SelectedIndex = 0
        f.olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Assert.Equal({"Rai Radio 1"}, Nomi(f.olvListaPreferiti))
    End Sub

    <Fact>
    Public Sub ChannelTooltipShowsTuningReferenceAndBouquets()
        Dim f = Carica()
        Dim e As New ToolTipShowingEventArgs With {.RowIndex = 0, .ColumnIndex = 0}
        ' The tooltip handler is private, so it is invoked by reflection with the event it would
        ' receive for row 0, column 0; it fills in Title and Text.
        GetType(eSettings).GetMethod("olv_CellToolTipShowing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.OlvListaCanali, e})
        Assert.Equal("Rai 1", e.Title)
        Assert.Contains("SID : 3401", e.Text)
        ' Built from Rai 1's values in hexadecimal: SID 3401 is D49, TID 5000 is 1388 and NID 318
        ' is 13E. The namespace 00820000 drops its leading zeros.
        Assert.Contains("Reference : 1:0:1:D49:1388:13E:820000:0:0:0", e.Text)
        ' Rai 1 is only in Preferiti, a TV bouquet of type 0, so that is the single line under the
        ' dashes.
        Assert.Contains("Present in Bouquets : " & vbLf & New String("-"c, 60) & vbLf & "Preferiti (TV)" & vbLf, e.Text)
    End Sub

    <Fact>
    Public Sub EditChannelByDoubleClickWithItsAudioRows()
        ' A dialog opened while another is being answered needs its own Dialogs.
        Using d As New Dialogs, audioDialogs As New Dialogs
            Dim f = Carica()
            audioDialogs.Answer(Of frmInputPidAudioMultiBox)(
                Sub(a)
                    ' Audio_pid "640;" holds one pid, so the audio dialog lists a single row.
                    Dim riga = a.olvListaField.Objects.Cast(Of Object).Single
                    riga.TypeAudio = wtb_TypeAudio.First(Function(t) t.key <> "-1").Descrizione
                    riga.LangAudio = "ita"
                    a.btSalva.PerformClick()
                End Sub)
            d.Answer(Of frmModificaCanale)(
                Sub(m)
                    ' Row 1, column 2 of the field list holds the channel's name, and its text is
                    ' changed in place.
                    m.olvListaField.Items(1).SubItems(2).Text = "Rai Uno"
                    ' The field row with ordGroup 19 is the audio one. An edit starting on its
                    ' Valore column opens the audio dialog, which audioDialogs answers.
                    Dim audio As New CellEditEventArgs With {.RowObject = m.olvListaField.Objects.Cast(Of Object).First(Function(b) b.ordGroup = 19),
                                                             .Column = m.olvListaField.AllColumns.First(Function(c) c.AspectName = "Valore")}
                    GetType(frmModificaCanale).GetMethod("ObjectListView1_CellEditStarting", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, {m.olvListaField, audio})
                    Application.RaiseIdle(EventArgs.Empty)
                    m.btSalva.PerformClick()
                    m.btChiudi.PerformClick()
                End Sub)
            ' A double-click on the selected first row opens the channel editor.
            f.OlvListaCanali.SelectedIndex = 0
            Evento(f.OlvListaCanali, "OnDoubleClick", EventArgs.Empty)
            Dim rai1 = tb_ListaCanaliGenerali(0)
            Assert.Equal("Rai Uno", rai1.NomeCanale)
            ' Each audio field keeps one entry ending in a semicolon: the pid is unchanged, and
            ' the chosen type and language are stored.
            Assert.Equal({"640;", wtb_TypeAudio.First(Function(t) t.key <> "-1").Descrizione & ";", "ita;"}, {rai1.Audio_pid, rai1.Audio_type, rai1.Audio_Lang})
            Assert.Equal("Rai Uno", Nomi(f.OlvListaCanali)(0))
            ' The new name shows in both the channel list and the favourites, where Rai 1 is the
            ' first entry shown.
            Assert.Equal("Rai Uno", Nomi(f.olvListaPreferiti)(0))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteChannelTakesItOutOfTheBouquets()
        Using d = Risposte()
            Dim f = Carica()
            ' Row 2 is Das Erste HD, which is also a favourite in Preferiti.
            f.OlvListaCanali.SelectedIndex = 2
            f.cmsListaCanali_CancellaCanale.PerformClick()
            Assert.Equal({"Rai 1", "Rai Radio 1", "ZDF HD"}, Nomi(f.OlvListaCanali))
            Assert.Equal({"Rai 1", "Notizie"}, Nomi(f.olvListaPreferiti))
            ' msg007 with XXX replaced by the number of channels deleted, 1.
            Assert.Equal(Replace(msg007, "XXX", "1"), d.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSatelliteTakesItsChannelsAndFavourites()
        ' r answers the message boxes with yes, while d answers the satellite deletion dialog.
        Using r = Risposte(), d As New Dialogs
            Dim f = Carica()
            d.Answer(Of frmCancellaSatellite)(
                Sub(c)
                    ' Checks the one list item whose text ends with Astra's name.
                    c.lvSatelliti.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.EndsWith("19.2E Astra")).Checked = True
                    c.btSalva.PerformClick()
                End Sub)
            f.cmsListaCanali_CancellaSatellite.PerformClick()
            ' Astra's two channels, its satellite record and its favourite Das Erste HD are all
            ' gone; Rai 1 and the marker stay.
            Assert.Equal({"Rai 1", "Rai Radio 1"}, Nomi(f.OlvListaCanali))
            Assert.Equal({130}, tb_ListaSatelliti.Select(Function(s) s.position))
            Assert.Equal({"Rai 1", "Notizie"}, Nomi(f.olvListaPreferiti))
        End Using
    End Sub

    <Fact>
    Public Sub LockHideAndEncryptedOnAndOff()
        Dim f = Carica()
        ' Column 1 of Rai Radio 1's row shows its flags as words.
        Dim stato = Function() f.OlvListaCanali.GetItem(1).SubItems(1).Text
        For Each voce In {f.cmsListaCanali_Blocca_Attiva, f.cmsListaCanali_Nascondi_Attiva, f.cmsListaCanali_Criptato_Attiva}
            ' Rai Radio 1 is selected again before each menu item.
            f.OlvListaCanali.SelectedIndex = 1
            voce.PerformClick()
        Next
        ' Nascondi shows as skip, and the three flags are joined by spaces in this order.
        Assert.Equal("lock skip criptato", stato())
        Assert.True(tb_ListaCanaliGenerali(1).lock AndAlso tb_ListaCanaliGenerali(1).skip AndAlso tb_ListaCanaliGenerali(1).criptato)
        For Each voce In {f.cmsListaCanali_Blocca_Disattiva, f.cmsListaCanali_Nascondi_Disattiva, f.cmsListaCanali_Criptato_Disattiva}
            f.OlvListaCanali.SelectedIndex = 1
            voce.PerformClick()
        Next
        Assert.Equal("", stato())
    End Sub

    <Fact>
    Public Sub ExportDataWritesAHeaderAndOneRowPerChannel()
        ' The save dialog is answered with canali.xls in the test folder, and every message box
        ' with yes.
        Using d = Risposte(), fd As New FileDialogs(Path.Combine(cartella, "canali.xls"))
            Dim f = Carica()
            f.cmsListaCanali_EsportaDati.PerformClick()
            Dim righe = File.ReadAllLines(Path.Combine(cartella, "canali.xls"))
            ' Two lines come before the channel rows, so four channels give six lines. The second
            ' line is the column header, and its field count matches a data row.
            Assert.Equal(6, righe.Length)
            Assert.Equal(righe(1).Split(";"c).Length, righe(2).Split(";"c).Length)
            ' Rai 1's row starts with type, namespace, name, an empty field, satellite, TID, NID
            ' and SID.
            Assert.StartsWith("TV;00820000;Rai 1;;13.0E Hot Bird;5000;318;3401;", righe(2))
            Assert.Equal(msg033, d.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub AddIptvChannelWithItsSatellite()
        Using d As New Dialogs
            Dim f = Carica()
            w_tb_ListaSatelliti.Clear()
            d.Answer(Of frmInputIPTV)(
                Sub(i)
                    i.txtNomeCanaleIPTV.Text = "Web TV"
                    i.txtURLiptv.Text = "http://127.0.0.1:9/live.m3u8"
                    ' Enter is released in the URL box before Applica is clicked, as it would be
                    ' after typing the address.
                    Evento(i.txtURLiptv, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                    i.btApplica.PerformClick()
                End Sub)
            f.cmsListaCanali_InputIPTV.PerformClick()
            Dim iptv = tb_ListaCanaliGenerali.Last
            ' The IPTV channel gets satPos 9999.
            Assert.Equal({"Web TV", "http://127.0.0.1:9/live.m3u8", "9999"}, {iptv.NomeCanale, iptv.url, iptv.satPos.ToString})
            Assert.True(iptv.IPTV)
            ' A satellite named IPTV is created at position 9999 for it.
            Assert.Equal("IPTV", tb_ListaSatelliti.Single(Function(s) s.position = 9999).SatName)
            ' Type index 3 keeps only the IPTV channels.
            f.cbTipo.SelectedIndex = 3
            Assert.Equal({"Web TV"}, Nomi(f.OlvListaCanali))
        End Using
    End Sub

    <Fact>
    Public Sub ImportM3uTwiceAddsTheChannelsAndOneIptvSatellite()
        Dim m3u = Path.Combine(cartella, "lista.m3u")
        ' The file has two entries, each an EXTINF line with the name followed by a URL line.
        File.WriteAllText(m3u, "#EXTM3U" & vbCrLf & "#EXTINF:-1,News One" & vbCrLf & "http://127.0.0.1:9/news.m3u8" & vbCrLf & "#EXTINF:-1,Music Two" & vbCrLf & "http://127.0.0.1:9/music.m3u8" & vbCrLf)
        ' The open dialog is answered with the same file for each of the two imports.
        Using d As New Dialogs, fd As New FileDialogs(m3u, m3u)
            Dim f = Carica()
            d.Answer(Of frmImportIPTV)(
                Sub(i)
                    i.btDownload.PerformClick()
                    i.cmsSelezionaElementi.PerformClick()
                    i.btApplica.PerformClick()
                End Sub)
            f.cmsListaCanali_ImportIPTV.PerformClick()
            ' Raises Application.Idle between the two imports, as the message loop would between
            ' user actions.
            Application.RaiseIdle(EventArgs.Empty)
            f.cmsListaCanali_ImportIPTV.PerformClick()
            Dim iptv = tb_ListaCanaliGenerali.Where(Function(c) c.IPTV).ToList
            ' The second import adds the same two channels again after the first pair.
            Assert.Equal({"News One", "Music Two", "News One", "Music Two"}, iptv.Select(Function(c) c.NomeCanale))
            ' SIDs run on across both imports from 1 to 4, so the second import continues the
            ' numbering.
            Assert.Equal({1, 2, 3, 4}, iptv.Select(Function(c) c.SID))
            Assert.Equal("http://127.0.0.1:9/news.m3u8", iptv(0).url)
            ' Only one IPTV satellite at 9999 exists after both imports.
            Assert.Single(tb_ListaSatelliti.Where(Function(s) s.position = 9999))
        End Using
    End Sub

    <Fact>
    Public Sub SearchAndFilterBars()
        Dim f = Carica()
        f.cmsListaCanali_Cerca.PerformClick()
        ' Item 6 of the status strip is the search bar.
        Assert.True(f.StatusStrip1.Items(6).Visible)
        f.tsCerca_Testo.Text = "zdf"
        ' Searching down for zdf from the start lands on ZDF HD, row 3.
        f.tsCerca_CercaGIU.PerformClick()
        Assert.Equal(3, f.OlvListaCanali.SelectedIndex)
        f.tsCerca_Testo.Text = "Rai"
        ' Searching up for Rai from row 3 stops at the nearest match above, Rai Radio 1 at row 1,
        ' not at Rai 1.
        f.tsCerca_cercaSU.PerformClick()
        Assert.Equal(1, f.OlvListaCanali.SelectedIndex)
        f.tsCerca_Chiudi.PerformClick()
        f.cmsListaCanali_Filtro.PerformClick()
        Application.DoEvents()
        ' Under Mono the bar's text box keeps its width and its button stays out of the overflow.
        Assert.Equal(150, f.tsFiltro_Testo.Width)
        Assert.Equal(ToolStripItemPlacement.Main, f.tsFiltro_Filtro.Placement)
        ' HD$ is taken as a regular expression and keeps the names ending in HD; read as plain
        ' text it would match no name.
        f.tsFiltro_Testo.Text = "HD$"
        f.tsFiltro_Filtro.PerformClick()
        ' The shown rows are read from Items, so rows hidden by the filter are left out.
        Assert.Equal({"Das Erste HD", "ZDF HD"}, f.OlvListaCanali.Items.Cast(Of OLVListItem).Select(Function(i) CStr(i.RowObject.NomeCanale)))
        f.tsFiltro_Chiudi.PerformClick()
        ' Item 7 is the filter bar; once it is closed, all four channels show again.
        Assert.False(f.StatusStrip1.Items(7).Visible)
        Assert.Equal(4, f.OlvListaCanali.Items.Count)
    End Sub

    <Fact>
    Public Sub BouquetInsertedRenamedAndDeleted()
        Using d = Risposte()
            Dim f = Carica()
            Dim nome = "Sport"
            d.Answer(Of frmInputBox)(Sub(i)
                                         i.txtInput.Text = nome
                                         i.btSalva.PerformClick()
                                     End Sub)
            ' With the first bouquet selected, the new TV bouquet goes right after it and becomes
            ' the selected, empty one.
            f.cmsListaBouquet_Inserisci_TV.PerformClick()
            Assert.Equal({"Preferiti", "Sport", "Radio"}, Bouquet(f))
            Assert.Equal(1, f.olvListaBouquet.SelectedIndex)
            Assert.Empty(Nomi(f.olvListaPreferiti))
            ' Raises Application.Idle between two menu actions, as the message loop would.
            Application.RaiseIdle(EventArgs.Empty)
            nome = "Calcio"
            d.Answer(Of frmInputBox)(Sub(i)
                                         i.txtInput.Text = nome
                                         i.btSalva.PerformClick()
                                     End Sub)
            f.cmsListaBouquet_Modifica.PerformClick()
            Assert.Equal({"Preferiti", "Calcio", "Radio"}, Bouquet(f))
            Assert.Equal(1, f.olvListaBouquet.SelectedIndex)
            Application.RaiseIdle(EventArgs.Empty)
            f.olvListaBouquet.SelectedIndex = 0
            ' Deleting Preferiti removes all four of its entries. What is left is Calcio's single
            ' channel-less entry and Radio's two.
            f.cmsListaBouquet_Cancella.PerformClick()
            Assert.Equal({"Calcio", "Radio"}, Bouquet(f))
            Assert.Equal({"Calcio", "Radio", "Radio"}, tb_ListaPreferiti.Select(Function(p) p.BouquetName))
            ' msg010 with XXX replaced by the number of bouquets deleted, 1.
            Assert.Equal(Replace(msg010, "XXX", "1"), d.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub BouquetExportedAndImportedAsDsc()
        Dim dsc = Path.Combine(cartella, "preferiti.dsc")
        Using d = Risposte(), fd As New FileDialogs(dsc, dsc)
            Dim f = Carica()
            ' Exports the selected bouquet, Preferiti, which writes five lines.
            f.cmsListaBouquet_Esporta.PerformClick()
            Assert.Equal(5, File.ReadAllLines(dsc).Length)
            Application.RaiseIdle(EventArgs.Empty)
            ' Into settings without Das Erste HD and its satellite: both come back from the file.
            tb_ListaCanaliGenerali.RemoveAt(2)
            ' The channel removed just above is Das Erste HD, and index 1 here is Astra; the
            ' import has to bring both back.
            tb_ListaSatelliti.RemoveAt(1)
            ' The import adds a third bouquet, Preferiti, and puts the missing channel and
            ' satellite back after the existing ones.
            f.cmsListaBouquet_Importa.PerformClick()
            Assert.Equal({"Preferiti", "Radio", "Preferiti"}, Bouquet(f))
            Assert.Equal({"Rai 1", "Rai Radio 1", "ZDF HD", "Das Erste HD"}, Nomi(f.OlvListaCanali))
            Assert.Equal({130, 192}, tb_ListaSatelliti.Select(Function(s) s.position))
            f.olvListaBouquet.SelectedIndex = 2
            ' The imported copy holds the same favourites and marker as the original.
            Assert.Equal({"Rai 1", "Notizie", "Das Erste HD"}, Nomi(f.olvListaPreferiti))
            Assert.Equal(msg036, d.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub BouquetWithAFavouriteWhoseChannelIsGoneExportedAndImported()
        Dim dsc = Path.Combine(cartella, "preferiti.dsc")
        Using d = Risposte(), fd As New FileDialogs(dsc, dsc)
            Dim f = Carica()
            ' Das Erste HD is gone from the channels but still in Preferiti.
            tb_ListaCanaliGenerali.RemoveAt(2)
            ' The favourite left in Preferiti now points at a channel id that no longer exists,
            ' yet the export still writes five lines.
            f.olvListaBouquet.SelectedIndex = 0
            f.cmsListaBouquet_Esporta.PerformClick()
            Assert.Equal(5, File.ReadAllLines(dsc).Length)
            Assert.Equal(msg033, d.Texts.Last)
            Application.RaiseIdle(EventArgs.Empty)
            f.cmsListaBouquet_Importa.PerformClick()
            Assert.Equal({"Preferiti", "Radio", "Preferiti"}, Bouquet(f))
            Assert.Equal(msg036, d.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub BouquetsReorderedByDrag()
        Using d = Risposte()
            Dim f = Carica()
            d.Answer(Of frmInputBox)(Sub(i)
                                         i.txtInput.Text = "Sport"
                                         i.btSalva.PerformClick()
                                     End Sub)
            f.olvListaBouquet.SelectedIndex = 1
            ' With Radio selected, the new bouquet goes after it, at the end.
            f.cmsListaBouquet_Inserisci_TV.PerformClick()
            Assert.Equal({"Preferiti", "Radio", "Sport"}, Bouquet(f))
            ' Sport above Preferiti: the bouquet keeps its favourites and stays selected.
            f.olvListaBouquet.SelectedIndex = 2
            ' Dropping above row 0 moves Sport to the top and keeps it selected.
            Rilascia(f.olvListaBouquet, f.olvListaBouquet, f.olvListaBouquet.SelectedObjects, 0, DropTargetLocation.AboveItem)
            Assert.Equal({"Sport", "Preferiti", "Radio"}, Bouquet(f))
            Assert.Equal(0, f.olvListaBouquet.SelectedIndex)
            ' Preferiti below the last one.
            f.olvListaBouquet.SelectedIndex = 1
            Rilascia(f.olvListaBouquet, f.olvListaBouquet, f.olvListaBouquet.SelectedObjects, 2, DropTargetLocation.BelowItem)
            Assert.Equal({"Sport", "Radio", "Preferiti"}, Bouquet(f))
            Assert.Equal(2, f.olvListaBouquet.SelectedIndex)
            Assert.Equal({"Rai 1", "Notizie", "Das Erste HD"}, Nomi(f.olvListaPreferiti))
            ' The entries are regrouped in the new bouquet order, and their ids are renumbered to
            ' the positions 0, 1 and 2.
            Assert.Equal({"Sport", "Radio", "Radio", "Preferiti", "Preferiti", "Preferiti", "Preferiti"}, tb_ListaPreferiti.Select(Function(p) p.BouquetName))
            Assert.Equal({0, 1, 1, 2, 2, 2, 2}, tb_ListaPreferiti.Select(Function(p) p.IDBouquet))
        End Using
    End Sub

    <Fact>
    Public Sub TwoBouquetsDraggedBelowAThirdKeepTheirFavouritesApart()
        Dim f = Carica()
        ' A third bouquet, Sport, made of its channel-less entry and ZDF HD, with id 2 after the
        ' renumbered 0 and 1.
        tb_ListaPreferiti.Add(Preferito(2, "Sport", 0, 6))
        tb_ListaPreferiti.Add(Preferito(2, "Sport", 0, 7, tb_ListaCanaliGenerali(3)))
        f.CaricaGrigliaCanali()
        ' Preferiti (four entries) and Radio (two) below Sport.
        f.olvListaBouquet.SelectedIndex = 0
        ' Preferiti and Radio are both selected and dropped below Sport, keeping their order.
        f.olvListaBouquet.SelectedIndices.Add(1)
        Rilascia(f.olvListaBouquet, f.olvListaBouquet, f.olvListaBouquet.SelectedObjects, 2, DropTargetLocation.BelowItem)
        ' The entries move as whole groups: first Preferiti's four, then Radio's two.
        Assert.Equal({"Sport", "Sport", "Preferiti", "Preferiti", "Preferiti", "Preferiti", "Radio", "Radio"}, tb_ListaPreferiti.Select(Function(p) p.BouquetName))
        Assert.Equal({"Sport", "Preferiti", "Radio"}, Bouquet(f))
        ' Sport and Radio dropped above Radio, one of the two dragged: nothing moves or is lost.
        f.olvListaBouquet.SelectedIndex = 0
        f.olvListaBouquet.SelectedIndices.Add(2)
        ' The target, Radio, is one of the dragged bouquets, so the drop changes nothing.
        Rilascia(f.olvListaBouquet, f.olvListaBouquet, f.olvListaBouquet.SelectedObjects, 2, DropTargetLocation.AboveItem)
        Assert.Equal({"Sport", "Sport", "Preferiti", "Preferiti", "Preferiti", "Preferiti", "Radio", "Radio"}, tb_ListaPreferiti.Select(Function(p) p.BouquetName))
        Assert.Equal({"Sport", "Preferiti", "Radio"}, Bouquet(f))
    End Sub

    <Fact>
    Public Sub ChannelsDraggedIntoABouquetAndFavouritesMoved()
        Dim f = Carica()
        ' ZDF HD onto the background, then Rai Radio 1 above the marker.
        Rilascia(f.olvListaPreferiti, f.OlvListaCanali, {tb_ListaCanaliGenerali(3)}, -1, DropTargetLocation.Background)
        ' ZDF HD, dropped on the background just above, went to the end of the shown bouquet,
        ' Preferiti. This drop above row 1, the marker, puts Rai Radio 1 between Rai 1 and Notizie
        ' and selects it.
        Rilascia(f.olvListaPreferiti, f.OlvListaCanali, {tb_ListaCanaliGenerali(1)}, 1, DropTargetLocation.AboveItem)
        Assert.Equal({"Rai 1", "Rai Radio 1", "Notizie", "Das Erste HD", "ZDF HD"}, Nomi(f.olvListaPreferiti))
        Assert.Equal(1, f.olvListaPreferiti.SelectedIndex)
        Dim zdf = tb_ListaPreferiti.Single(Function(p) p.idChannel = 4)
        ' The new favourite takes the renumbered bouquet id 0, the channel's SID and position, and
        ' FavoriteType 1.
        Assert.Equal({0, 11110, 1, 192}, {zdf.IDBouquet, zdf.SID, zdf.FavoriteType, zdf.satPos})
        ' Six original entries plus two drops make eight entries, each with its own IDPreferiti.
        Assert.Equal(8, tb_ListaPreferiti.Select(Function(p) p.IDPreferiti).Distinct.Count)
        ' Four channels are counted; the marker is not.
        Assert.Equal("4", f.tss_Tot_CanaliPreferiti.Text)
        ' The channel list keeps its rows.
        Assert.Equal(4, f.OlvListaCanali.Items.Count)
        ' The favourite Rai 1 below Das Erste HD.
        f.olvListaPreferiti.SelectedIndex = 0
        ' Rai 1, dropped below row 3 (Das Erste HD), ends up at index 3 and stays selected.
        Rilascia(f.olvListaPreferiti, f.olvListaPreferiti, f.olvListaPreferiti.SelectedObjects, 3, DropTargetLocation.BelowItem)
        Assert.Equal({"Rai Radio 1", "Notizie", "Das Erste HD", "Rai 1", "ZDF HD"}, Nomi(f.olvListaPreferiti))
        Assert.Equal(3, f.olvListaPreferiti.SelectedIndex)
        ' The bouquet's channel-less first entry stays at the head of the list.
        Assert.Equal("Preferiti", tb_ListaPreferiti(0).BouquetName)
        Assert.Equal(-1, tb_ListaPreferiti(0).idChannel)
    End Sub

    <Fact>
    Public Sub ReceiverLimitsRefuseDropsAndBouquets()
        Using d = Risposte()
            Dim f = Carica()
            ' ALi3612 holds 300 channels in a bouquet: 299 more of Rai 1 fill Preferiti.
            s_Setting_Corrente = SettingType.ALi3612
            For i = 1 To 299
                ' The entries are inserted at index 1, right after Preferiti's first entry, so
                ' they stay inside its group; bouquet id 0 is Preferiti's id after renumbering.
                tb_ListaPreferiti.Insert(1, Preferito(0, "Preferiti", 0, 100 + i, tb_ListaCanaliGenerali(0)))
            Next
            Rilascia(f.olvListaPreferiti, f.OlvListaCanali, {tb_ListaCanaliGenerali(3)}, -1, DropTargetLocation.Background)
            ' msg015 names the receiver and its per-bouquet limit.
            Assert.Equal(Replace(Replace(msg015, "XXX", "ALi3612"), "YYY", "300"), d.Texts.Last)
            ' The refused ZDF HD is not added anywhere.
            Assert.DoesNotContain(tb_ListaPreferiti, Function(p) p.idChannel = 4)
            ' Radio still has room.
            Clic(f.olvListaBouquet, 1)
            Rilascia(f.olvListaPreferiti, f.OlvListaCanali, {tb_ListaCanaliGenerali(3)}, -1, DropTargetLocation.Background)
            Assert.Contains(tb_ListaPreferiti, Function(p) p.idChannel = 4)
            ' ALi holds 32 bouquets in all; Enigma2 has no limit.
            For b = 2 To 31
                tb_ListaPreferiti.Add(Preferito(b, "B" & b, 1, 1000 + b))
            Next
            ' The bouquet list is refreshed from tb_ListaPreferiti so that it shows all 32.
            f.refresh_olvListaBouquet()
            Application.RaiseIdle(EventArgs.Empty)
            ' The insertion is refused with msg008 naming the limit, and no bouquet is added.
            f.cmsListaBouquet_Inserisci_TV.PerformClick()
            Assert.Equal(Replace(msg008, "XXX", "32"), d.Texts.Last)
            Assert.Equal(32, f.olvListaBouquet.Items.Count)
            ' Back on Enigma2, the same insertion adds a 33rd bouquet.
            s_Setting_Corrente = SettingType.Enigma2_V4
            d.Answer(Of frmInputBox)(Sub(i)
                                         i.txtInput.Text = "Sport"
                                         i.btSalva.PerformClick()
                                     End Sub)
            Application.RaiseIdle(EventArgs.Empty)
            f.cmsListaBouquet_Inserisci_TV.PerformClick()
            Assert.Equal(33, f.olvListaBouquet.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MarkerInsertedAndRenamed()
        Using d As New Dialogs
            Dim f = Carica()
            Dim prompt = ""
            d.Answer(Of frmInputBox)(Sub(i)
                                         prompt = i.lblInput.Text
                                         i.txtInput.Text = "Sport"
                                         i.btSalva.PerformClick()
                                     End Sub)
            ' Clicking row 2, Das Erste HD, sets where the marker goes.
            Clic(f.olvListaPreferiti, 2)
            f.cmsListaPreferiti_InserisciMarker.PerformClick()
            ' The input box asks with msg012 for a new marker and with msg013 for a rename.
            Assert.Equal(msg012, prompt)
            ' The marker is inserted at the clicked row, before Das Erste HD, and is selected.
            Assert.Equal({"Rai 1", "Notizie", "Sport", "Das Erste HD"}, Nomi(f.olvListaPreferiti))
            Assert.Equal(2, f.olvListaPreferiti.SelectedIndex)
            Application.RaiseIdle(EventArgs.Empty)
            d.Answer(Of frmInputBox)(Sub(i)
                                         prompt = i.lblInput.Text
                                         i.txtInput.Text = "Sport 2"
                                         i.btSalva.PerformClick()
                                     End Sub)
            f.cmsListaPreferiti_ModificaMarker.PerformClick()
            Assert.Equal(msg013, prompt)
            Assert.Equal({"Rai 1", "Notizie", "Sport 2", "Das Erste HD"}, Nomi(f.olvListaPreferiti))
        End Using
    End Sub

    <Fact>
    Public Sub FavouritesDeletedCopiedCutAndPasted()
        Using d = Risposte()
            Dim f = Carica()
            ' Incolla is offered only after Copia or Taglia.
            Clic(f.olvListaPreferiti, 0)
            ' Paste stays disabled until something has been copied or cut.
            Assert.False(f.cmsListaPreferiti_Incolla.Enabled)
            f.cmsListaPreferiti_Copia.PerformClick()
            Clic(f.olvListaBouquet, 1)
            Clic(f.olvListaPreferiti, 0)
            Assert.True(f.cmsListaPreferiti_Incolla.Enabled)
            ' The entry is pasted after the clicked row, Rai Radio 1.
            f.cmsListaPreferiti_Incolla.PerformClick()
            Assert.Equal({"Rai Radio 1", "Rai 1"}, Nomi(f.olvListaPreferiti))
            Clic(f.olvListaPreferiti, 0)
            ' After a paste, the item is disabled again.
            Assert.False(f.cmsListaPreferiti_Incolla.Enabled)
            ' Cut Das Erste HD from Preferiti and paste it after Rai Radio 1.
            Clic(f.olvListaBouquet, 0)
            Clic(f.olvListaPreferiti, 2)
            ' Das Erste HD is cut; once pasted into Radio, Preferiti no longer holds it.
            f.cmsListaPreferiti_Taglia.PerformClick()
            Clic(f.olvListaBouquet, 1)
            Clic(f.olvListaPreferiti, 0)
            f.cmsListaPreferiti_Incolla.PerformClick()
            Assert.Equal({"Rai Radio 1", "Das Erste HD", "Rai 1"}, Nomi(f.olvListaPreferiti))
            Clic(f.olvListaBouquet, 0)
            Assert.Equal({"Rai 1", "Notizie"}, Nomi(f.olvListaPreferiti))
            Clic(f.olvListaPreferiti, 1)
            ' Deletes Notizie, leaving Rai 1.
            f.cmsListaPreferiti_CancellaPreferiti.PerformClick()
            Assert.Equal({"Rai 1"}, Nomi(f.olvListaPreferiti))
        End Using
    End Sub

    <Fact>
    Public Sub LockAndHideFromTheFavouritesSkipMarkers()
        Dim f = Carica()
        ' Rai 1 and the marker Notizie are both selected.
        f.olvListaPreferiti.SelectedIndices.Add(0)
        f.olvListaPreferiti.SelectedIndices.Add(1)
        For Each voce In {f.cmsListaPreferiti_Blocca_Attiva, f.cmsListaPreferiti_Nascondi_Attiva}
            voce.PerformClick()
            ' The two rows are selected again after each menu item, before the next one.
            f.olvListaPreferiti.SelectedIndices.Add(0)
            f.olvListaPreferiti.SelectedIndices.Add(1)
        Next
        Assert.True(tb_ListaCanaliGenerali(0).lock AndAlso tb_ListaCanaliGenerali(0).skip)
        ' The marker in the selection is passed over, while the flags land on Rai 1 and show in
        ' both lists.
        Assert.Equal("lock skip", f.olvListaPreferiti.GetItem(0).SubItems(1).Text)
        Assert.Equal("lock skip", f.OlvListaCanali.GetItem(0).SubItems(1).Text)
        For Each voce In {f.cmsListaPreferiti_Blocca_Disattiva, f.cmsListaPreferiti_Nascondi_Disattiva}
            voce.PerformClick()
            f.olvListaPreferiti.SelectedIndices.Add(0)
            f.olvListaPreferiti.SelectedIndices.Add(1)
        Next
        Assert.False(tb_ListaCanaliGenerali(0).lock OrElse tb_ListaCanaliGenerali(0).skip)
    End Sub

    ''' <summary>
    ''' Answers Mono's open and save file dialogs, in turn, with the paths given: typed in the file
    ''' name box and confirmed with the Open/Save button, as a user does.
    ''' </summary>
    Private Class FileDialogs
        Implements IDisposable

        ''' <summary>
        ''' A Windows Forms timer, so Tick runs on the UI thread every 50 ms, including while a
        ''' modal file dialog runs its own message loop.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Paths are used in the order given, one for each dialog answered.
        ''' </summary>
        Private ReadOnly percorsi As Queue(Of String)
        ''' <summary>
        ''' Holds the dialog windows already answered, so each one is filled only once across ticks.
        ''' </summary>
        Private ReadOnly visti As New HashSet(Of Form)
        Private Const Campi As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

        Public Sub New(ParamArray percorsi As String())
            Me.percorsi = New Queue(Of String)(percorsi)
            timer.Start()
        End Sub

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            ' The loop runs over a copy of OpenForms, so forms closing when the button is clicked
            ' do not disturb it.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                ' visti.Add is checked last, so a window is recorded only when there is a path
                ' left to give it.
                If f.Visible AndAlso f.GetType.Name = "DialogForm" AndAlso percorsi.Count > 0 AndAlso visti.Add(f) Then
                    ' The owner field of Mono's DialogForm leads to the FileDialog it shows; that
                    ' dialog's private name box and button are then used.
                    Dim dialogo = f.GetType.GetField("owner", Campi).GetValue(f)
                    DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Campi).GetValue(dialogo), ComboBox).Text = percorsi.Dequeue
                    ' Clicking Open/Save confirms the typed path, as a user would.
                    DirectCast(GetType(FileDialog).GetField("openSaveButton", Campi).GetValue(dialogo), Button).PerformClick()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Stop()
            timer.Dispose()
        End Sub
    End Class

End Class
