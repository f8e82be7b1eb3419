' Context-menu handlers for two list views, one of bouquets and one of favourites, that edit the
' shared in-memory list tb_ListaPreferiti. That list is flat: each record carries an IDBouquet
' that groups it under a bouquet and an IDPreferiti that the handlers use to find it again.
' Records with idChannel -1 hold no channel; they are bouquet headers or text markers. After each
' edit a handler saves the favourites position in pos_ListaPreferiti and reassigns
' olvListaBouquet.SelectedIndex from pos_ListaBouquet. The lock and skip handlers instead write
' flags onto tb_ListaCanaliGenerali and then call cbSatelliti_SelectedIndexChanged.
Imports System
Imports System.Threading
Imports System.Collections
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ReBar
Imports System.text.RegularExpressions
Imports SevenZip


Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

#Region "MENU CONTESTUALE LISTA Preferiti"

    'PREFERITI - INSERIMENTO MARKER -----------------------
    Private Sub cmsListaPreferiti_InserisciMarker_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_InserisciMarker.Click
        ' A marker is placed relative to one chosen favourite, so any other selection count leaves
        ' the list unchanged.
        If olvListaPreferiti.SelectedObjects.Count <> 1 Then Exit Sub
        Dim finput As New frmInputBox
        Dim IDPrefevuriti As Integer = 0
        Dim IDPreferitiSelected As Integer = 0
        finput.Testo = msg012
        finput.ShowDialog()
        ' The dialog's answer comes back through Tag; when it equals Nothing the handler returns
        ' before touching the list.
        If finput.Tag = Nothing Then Exit Sub
        Dim selPref As IList = olvListaPreferiti.SelectedObjects
        If selPref.Count = 0 Then
            IDPrefevuriti = 0
        Else
            IDPrefevuriti = selPref(0).idpreferiti
        End If
        Dim selez As IList = olvListaBouquet.SelectedObjects
        Dim fav As New ListaPreferiti
        ' The -1 values set idChannel, SID and NomeSatellite to no channel. The lock and hide
        ' handlers below skip records whose idchannel is -1.
        fav.idChannel = -1
        ' The bouquet fields are copied from the row selected in the bouquet view, so the marker
        ' joins that bouquet.
        fav.TypeBouquet = selez(0).typeBouquet
        fav.BouquetName = selez(0).BouquetName
        fav.NomeSatellite = -1
        fav.SID = -1
        fav.CanaleName = finput.Tag

        fav.IDBouquet = selez(0).idBouquet
        ' One more than the current maximum gives an IDPreferiti that no record in the list
        ' already uses.
        fav.IDPreferiti = (From tb In tb_ListaPreferiti Select tb.IDPreferiti).Max + 1
        IDPreferitiSelected = IDPrefevuriti
        Dim aziImid As Integer = tb_ListaPreferiti.FindLastIndex(Function(tb) tb.IDPreferiti = IDPreferitiSelected)
        ' Insert shifts the record already at that index down one place, so the marker lands
        ' before the selected favourite. For example, if the selected favourite sits at index 7,
        ' the marker takes index 7 and the favourite moves to 8.
        tb_ListaPreferiti.Insert(aziImid, fav)

        pos_ListaPreferiti = olvListaPreferiti.SelectedIndex
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
    End Sub

    'PREFERITI - MODIFICA MARKER -----------------------
    Private Sub cmsListaPreferiti_ModificaMarker_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_ModificaMarker.Click
        If olvListaPreferiti.SelectedObjects.Count = 0 Then Exit Sub
        Dim finput As New frmInputBox

        Dim selez As IList = olvListaPreferiti.SelectedObjects
        Dim indexBouquet As Integer = 0

        finput.Testo = msg013
        ' The box is prefilled with the current text of the first selected row, and only that row
        ' is renamed.
        finput.txtInput.Text = selez(0).NomeCanale
        finput.ShowDialog()
        If finput.Tag = Nothing Then Exit Sub
        indexBouquet = selez(0).idpreferiti
        ' The row is found by IDPreferiti rather than by its position in the view, because the
        ' view order need not match the list index.
        Dim indexpref As Integer = tb_ListaPreferiti.FindIndex(Function(tb) tb.idpreferiti = indexBouquet)
        tb_ListaPreferiti(indexpref).CanaleName = finput.Tag


        pos_ListaPreferiti = olvListaPreferiti.SelectedIndex
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
    End Sub

    'PREFERITI - CANCELLA -----------------------
    Private Sub cmsListaPreferiti_CancellaPreferiti_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_CancellaPreferiti.Click
        Dim Indexcanale As Integer = 0
        Dim finput As New frmMessageBox("Input", messageIcon.info, msg014)
        finput.ShowDialog()
        Me.Refresh()
        If finput.Risposta = False Then Exit Sub

        Dim selez As IList = olvListaPreferiti.SelectedObjects
        ' Each removal looks its record up again by IDPreferiti. Removing an earlier record shifts
        ' indexes, but the next lookup still finds the right one.
        For Each rec In selez
            Indexcanale = rec.idpreferiti
            Dim indexPref = tb_ListaPreferiti.FindIndex(Function(tb) tb.idpreferiti = Indexcanale)
            tb_ListaPreferiti.RemoveAt(indexPref)
        Next

        pos_ListaPreferiti = olvListaPreferiti.SelectedIndex
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
    End Sub

    'PREFERITI - COPIA -----------------------
    Private Sub cmsListaPreferiti_Copia_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Copia.Click
        ' Only the selection is stored here; the records are copied at paste time. The two flags
        ' tell the paste handler whether to remove the originals.
        buffer_riga = olvListaPreferiti.SelectedObjects
        flag_canali_pref_Taglia = False
        flag_canali_pref_copia = True
        flag_canali_pref_Incolla = True
        cmsListaPreferiti_Incolla.Enabled = True
    End Sub

    'PREFERITI - TAGLIA -----------------------
    Private Sub cmsListaPreferiti_Taglia_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Taglia.Click
        buffer_riga = olvListaPreferiti.SelectedObjects
        flag_canali_pref_Taglia = True
        flag_canali_pref_copia = False
        flag_canali_pref_Incolla = True
        cmsListaPreferiti_Incolla.Enabled = True
    End Sub

    'PREFERITI - INCOLLA -----------------------
    Private Sub cmsListaPreferiti_Incolla_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Incolla.Click

        Dim indexBouquet As Integer = 0
        Dim indexsel As Integer = 0
        ' rec is the favourite to paste after and may be Nothing. rec1 is the bouquet that
        ' receives the pasted rows.
        Dim rec = olvListaPreferiti.SelectedObject
        Dim rec1 = olvListaBouquet.SelectedObject
        Dim indexpos As Integer = 0


        'ricerca bouquet

        For Each rec2 In buffer_riga
            indexBouquet = rec2.idpreferiti
            Dim indexpref As Integer = tb_ListaPreferiti.FindIndex(Function(tb) tb.idpreferiti = indexBouquet) ' prendo il preferito con questo indice
            Dim newRec As New ListaPreferiti
            ' The bouquet fields come from the target bouquet and the channel fields from the
            ' source record, so the copy moves into the target bouquet.
            newRec.IDBouquet = rec1.idBouquet
            newRec.IDPreferiti = (From tb In tb_ListaPreferiti Select tb.IDPreferiti).Max + 1
            newRec.BouquetName = rec1.BouquetName
            newRec.FavoriteType = tb_ListaPreferiti(indexpref).FavoriteType
            newRec.idChannel = tb_ListaPreferiti(indexpref).idChannel
            newRec.IDBouquet = rec1.IDBouquet
            newRec.IDPreferiti = (From tb In tb_ListaPreferiti Select tb.IDPreferiti).Max + 1
            newRec.CanaleName = tb_ListaPreferiti(indexpref).CanaleName
            newRec.NomeSatellite = tb_ListaPreferiti(indexpref).NomeSatellite
            newRec.satPos = tb_ListaPreferiti(indexpref).satPos
            newRec.SID = tb_ListaPreferiti(indexpref).SID
            newRec.TypeBouquet = rec1.TypeBouquet

            ' All fields are read from the source before it is removed. Removing it first lets the
            ' insertion point below be computed on the list as it now stands.
            If flag_canali_pref_Taglia Then tb_ListaPreferiti.RemoveAt(indexpref) 'se ho taglia / incolla cancello prima quello originale
            Dim aziImid As Integer
            ' With no favourite selected, rows go right after the first record of the target
            ' bouquet; otherwise they go right after the selected favourite.
            If rec Is Nothing Then
                indexsel = rec1.idBouquet

                aziImid = tb_ListaPreferiti.FindIndex(Function(tb) tb.idBouquet = indexsel) + 1 + indexpos
            Else
                indexBouquet = rec.idpreferiti
                aziImid = tb_ListaPreferiti.FindIndex(Function(tb) tb.idpreferiti = indexBouquet) + 1 + indexpos
            End If


            ' indexpos keeps the buffered rows in their original order. For example, with the
            ' selected favourite at index 4, three rows land at indexes 5, 6 and 7.
            indexpos = indexpos + 1
            tb_ListaPreferiti.Insert(aziImid, newRec)
        Next


        flag_canali_pref_Taglia = True
        flag_canali_pref_copia = True
        flag_canali_pref_Incolla = False

        ' With the selection at index 4 and 3 buffered rows, this stores (4 + 1) - 3 = 2.
        pos_ListaPreferiti = (olvListaPreferiti.SelectedIndex + 1) - buffer_riga.count

        olvListaBouquet.SelectedIndex = pos_ListaBouquet
    End Sub

    'PREFERITI - BLOCCA -----------------------
    Private Sub cmsListaPreferiti_Blocca_Attiva_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Blocca_Attiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Each selected favourite with a channel sets lock on the matching general channel,
        ' matched by ID, so the change shows in every list drawn from tb_ListaCanaliGenerali.
        For Each canale In olvListaPreferiti.SelectedObjects
            ' Entries with no channel (markers, idchannel -1) are left unchanged.
            If canale.idchannel <> -1 Then
                Dim index As Integer = canale.idchannel

                tb_ListaCanaliGenerali.Find(Function(tb) tb.ID = index).lock = True
            End If

        Next
        ' The channel view selection goes back to the first row, and the satellite handler is
        ' called so the channel list is drawn again with the new flags.
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)

        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmsListaPreferiti_Blocca_Disattiva_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Blocca_Disattiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Same path as the lock handler, but it clears lock instead of setting it.
        For Each canale In olvListaPreferiti.SelectedObjects
            If canale.idchannel <> -1 Then
                Dim index As Integer = canale.idchannel
                tb_ListaCanaliGenerali.Find(Function(tb) tb.ID = index).lock = False
            End If
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub
    'PREFERITI - NASCONDI -----------------------
    Private Sub cmsListaPreferiti_Nascondi_Attiva_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Nascondi_Attiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' The hide flag is skip on the general channel record; markers and headers (idchannel -1)
        ' are left unchanged.
        For Each canale In olvListaPreferiti.SelectedObjects
            If canale.idchannel <> -1 Then
                Dim index As Integer = canale.idchannel
                tb_ListaCanaliGenerali.Find(Function(tb) tb.ID = index).skip = True
            End If
        Next

        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmsListaPreferiti_Nascondi_Disattiva_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Nascondi_Disattiva.Click
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Clears skip on each selected channel, then redraws the channel list in the same way as
        ' the other flag handlers.
        For Each canale In olvListaPreferiti.SelectedObjects
            If canale.idchannel <> -1 Then
                Dim index As Integer = canale.idchannel
                tb_ListaCanaliGenerali.Find(Function(tb) tb.ID = index).skip = False
            End If
        Next
        OlvListaCanali.SelectedIndex = 0
        cbSatelliti_SelectedIndexChanged(sender, e)
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        Me.Cursor = Cursors.Default
    End Sub

    'PREFERITI - IMPORTA CANALE DA STREAMING -----------------------
    Private Sub cmsListaPreferiti_Streaming_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaPreferiti_Streaming.Click

        Dim rec = olvListaPreferiti.SelectedObject
        If rec Is Nothing Then Exit Sub
        ' Playback needs the check in ControllaPresenzaVLC to pass; otherwise only an information
        ' message is shown.
        If ControllaPresenzaVLC() = False Then
            Dim f As New frmMessageBox("Display", messageIcon.info, msg054)
            f.ShowDialog()
            Exit Sub
        End If

        Dim AziImid = tb_ListaCanaliGenerali.Where(Function(tb As ListaCanali) tb.ID = rec.idchannel)
        ' The stream address is built by ReferencePicon from the tuning identifiers of the general
        ' channel whose ID equals the favourite's idchannel.
        Dim urlStreaming As String = ReferencePicon(AziImid(0).typeCanale, AziImid(0).SID, AziImid(0).TID, AziImid(0).NID, AziImid(0).NameSpaces, AziImid(0).HD)
        Dim nomeCanale As String = rec.NomeCanale
        Dim f1 As New frmPlayerVideo
        f1.urlStreaming = urlStreaming
        f1.nomeCanale = nomeCanale
        f1.ShowDialog()

    End Sub


#End Region

#Region "MENU CONTESTUALE LISTA BOUQUET"

#Region "Inserimento bouquet"


    Private Sub cmsListaBouquet_Inserisci_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaBouquet_Inserisci_TV.Click, cmsListaBouquet_Inserisci_Radio.Click
        Dim tipoB As Integer = 0
        Dim finput As New frmInputBox

        ' The menu item's name chooses the type: 0 for TV, 1 for radio. The same value is stored
        ' in TypeBouquet.
        If sender.name = "cmsListaBouquet_Inserisci_TV" Then
            tipoB = 0
            finput.Testo = Replace(msg011, "XXX", "TV")
        Else
            tipoB = 1
            finput.Testo = Replace(msg011, "XXX", "radio")
        End If

        ' The receiver's bouquet limit: Spark counts TV and radio bouquets apart, ALi all together.
        Dim limiti As Integer() = LimitiSistema()
        If limiti IsNot Nothing Then
            Dim perTipo As Boolean = s_Setting_Corrente = SettingType.Spark OrElse s_Setting_Corrente = SettingType.Spark2
            ' For example, with a limit of 50 on a Spark setting and 50 TV plus 10 radio bouquets,
            ' a new TV bouquet is refused but a radio one is allowed. On any other setting, all 60
            ' count against the limit.
            If olvListaBouquet.Objects.Cast(Of Object).Where(Function(b) Not perTipo OrElse b.typeBouquet = tipoB).Count >= limiti(0) Then
                Dim f As New frmMessageBox("Display", messageIcon.Critical, Replace(msg008, "XXX", limiti(0).ToString))
                f.ShowDialog()
                Me.Refresh()
                Exit Sub
            End If
        End If

        finput.Lunghezza = 50
        finput.ShowDialog()
        If finput.Tag = Nothing Then Exit Sub

        Dim selez As IList = olvListaBouquet.SelectedObjects

        ' ricerca bouquet 
        If olvListaBouquet.Items.Count = 0 Then
            Dim preferiti As New ListaPreferiti
            preferiti.TypeBouquet = tipoB
            preferiti.BouquetName = finput.Tag
            preferiti.IDBouquet = 0
            preferiti.IDPreferiti = 0
            preferiti.idChannel = -1
            tb_ListaPreferiti.Add(preferiti)
        Else
            Dim indexBouquet2 As Integer
            ' When nothing is selected, the last bouquet is selected so the new one is appended at
            ' the end.
            If selez.Count = 0 Then
                olvListaBouquet.SelectedIndex = olvListaBouquet.Items.Count - 1
                selez = olvListaBouquet.SelectedObjects
            End If

            Dim fav As New ListaPreferiti

            fav.TypeBouquet = tipoB
            fav.BouquetName = finput.Tag
            fav.IDBouquet = (From tb In tb_ListaPreferiti Select tb.IDBouquet).Max + 1
            fav.IDPreferiti = (From tb In tb_ListaPreferiti Select tb.IDPreferiti).Max + 1
            fav.NomeSatellite = -1
            fav.idChannel = -1
            indexBouquet2 = selez(0).idBouquet
            ' The new header goes after the last record of the selected bouquet, so it never
            ' splits that bouquet. For example, if the bouquet spans indexes 10 to 14, the header
            ' is inserted at 15.
            Dim aziImid = tb_ListaPreferiti.FindLastIndex(Function(tb) tb.idBouquet = indexBouquet2) + 1
            tb_ListaPreferiti.Insert(aziImid, fav)
        End If

        refresh_olvListaBouquet()
        ' The new bouquet was inserted directly after the selected one, so the selection moves
        ' down one row and the position is saved for the other handlers.
        olvListaBouquet.SelectedIndex = olvListaBouquet.SelectedIndex + 1
        pos_ListaBouquet = olvListaBouquet.SelectedIndex
    End Sub
#End Region

#Region "cancella bouquet"

    Private Sub cmsListaBouquet_Cancella_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaBouquet_Cancella.Click
        If olvListaBouquet.SelectedObjects.Count = 0 Then Exit Sub
        Dim finput As New frmMessageBox("Input", messageIcon.info, msg009)
        Dim IDBouquet As Integer = 0
        finput.ShowDialog()
        Me.Refresh()
        If finput.Risposta = False Then Exit Sub

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim selez1 As IList = olvListaBouquet.SelectedObjects
        For Each fav In selez1
            IDBouquet = fav.idBouquet
            ' RemoveAll on the IDBouquet deletes the header and every favourite of that bouquet in
            ' one pass.
            tb_ListaPreferiti.RemoveAll(Function(tb) tb.idBouquet = IDBouquet)
        Next

        ' The count is read before refresh_olvListaBouquet runs, so it reflects the bouquets
        ' selected for deletion and feeds the count in the closing message.
        Dim cont As Integer = olvListaBouquet.SelectedObjects.Count
        Me.Cursor = Cursors.Default
        refresh_olvListaBouquet()
        ' The deleted rows no longer exist, so the selection goes back to the first bouquet and
        ' that position is saved.
        olvListaBouquet.SelectedIndex = 0
        pos_ListaBouquet = olvListaBouquet.SelectedIndex
        Dim f As New frmMessageBox("display", messageIcon.info, Replace(msg010, "XXX", cont.ToString))
        f.ShowDialog()
        Me.Refresh()
    End Sub

#End Region


#End Region

End Class
