' Supplies display values for the channel, bouquet and favourites lists, and handles drag and drop
' between them against the shared tb_ListaPreferiti table. The delegate functions read late-bound
' row fields and turn them into text, small numbers or a bit mask of flags. The FormatRow handlers
' colour, number and set the font of rows. Bouquets are reordered by moving each bouquet's block
' of favourites inside tb_ListaPreferiti, and favourites are added or moved by inserting rows at
' the drop point; the ModelCanDrop handlers refuse some drops before ModelDropped runs. After each
' change pos_ListaBouquet or pos_ListaPreferiti is set before the list is refreshed.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Threading
Imports BrightIdeasSoftware
Imports SevenZip
Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returned as the type value of IPTV rows and of 4097 favourites, so both kinds get the same
    ''' value.
    ''' </summary>
    Const HTTOP As Integer = 12

    ''' <summary>
    ''' A missing row or a DBNull satPos gives empty text. 8888 and 9999 map to the terrestrial and
    ''' IPTV labels. Any other position is shown as its magnitude divided by HTLEFT, with W for
    ''' negative values and E otherwise.
    ''' </summary>
    Private Function olvPosSatDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then Return ""
        If Not IsDBNull(rowObject.satPos) Then
            If rowObject.satpos = 8888 Then Return wTerrestre
            If rowObject.satpos = 9999 Then Return wIPTV
            If rowObject.satPos < 0 Then Return Math.Abs(rowObject.satPos / HTLEFT).ToString + "W"
            Return Math.Abs(rowObject.satPos / HTLEFT).ToString + "E"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Flags are tested in the order IPTV, TV, radio, so a row with several set gets the first
    ''' match; a DBNull typeCanale or no flag set gives 6.
    ''' </summary>
    Private Function olvTipoDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then Return ""
        If Not IsDBNull(rowObject.typeCanale) Then
            If rowObject.iptv Then Return HTTOP
            If rowObject.TV Then Return 0
            If rowObject.radio Then Return 1
        End If
        Return 6
    End Function

    ''' <summary>
    ''' Builds a bit mask with HD 8, locked 16, skipped 32, encrypted 512 and 4K 2048, so an HD,
    ''' locked row yields 8 Or 16 = 24. A DBNull Servicetype leaves 0.
    ''' </summary>
    Private Function olvStatusDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then Return ""
        Dim value As Integer = 0
        If Not IsDBNull(rowObject.Servicetype) Then
            If rowObject.HD Then
                value = value Or 8
            End If
            If rowObject.criptato Then
                value = value Or 512
            End If
            If rowObject.lock Then
                value = value Or 16
            End If
            If rowObject.skip Then
                value = value Or 32
            End If
            If rowObject.u4k Then
                value = value Or 2048
            End If
        End If
        Return value
    End Function

    ''' <summary>
    ''' A type 0 favourite returns its name as text, and type 4097 returns HTTOP. Other favourites
    ''' return typeCanale when it is 0 or 1. Anything else, including a null row or a DBNull
    ''' servicetype, gives an empty string.
    ''' </summary>
    Private Function olvPrefCanaleImageDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then Return ""
        If Not IsDBNull(rowObject.servicetype) Then
            If rowObject.FavoriteType = 0 Then
                Return rowObject.nomeCanale
            ElseIf rowObject.favoritetype = 4097 Then
                Return HTTOP
            ElseIf rowObject.typeCanale = 0 Then
                Return 0
            ElseIf rowObject.typeCanale = 1 Then
                Return 1
            End If
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Rows with an empty third column but a non-empty first column are drawn red. With
    ''' flag_numeri_canali_pref set, the text gets a 1-based position, so row index 4 shows "5 "
    ''' before the name.
    ''' </summary>
    Private Sub olvListaPreferiti_FormatRow(sender As Object, e As FormatRowEventArgs) Handles olvListaPreferiti.FormatRow
        If e.Item.SubItems(2).Text = "" And e.Item.SubItems(0).Text <> "" Then e.Item.ForeColor = Color.Red
        If flag_numeri_canali_pref Then
            e.Item.Text = (e.RowIndex + 1).ToString + " " + e.Item.Text
        End If
    End Sub

    ''' <summary>
    ''' Shared by all three lists: outside the bouquet list, rows whose third column equals
    ''' wTerrestre turn blue, and every row gets FontRighe(10).
    ''' </summary>
    Private Sub OlvListaCanali_FormatRow(sender As Object, e As FormatRowEventArgs) Handles OlvListaCanali.FormatRow, olvListaBouquet.FormatRow, olvListaPreferiti.FormatRow
        If sender.name <> olvListaBouquet.Name Then
            If e.Item.SubItems(2).Text = wTerrestre Then
                e.Item.ForeColor = Color.Blue
            End If
        End If
        e.Item.Font = FontRighe(10)
    End Sub

    ''' <summary>
    ''' Drags coming from the channel list or the favourites list are refused, with msg003 as the
    ''' tooltip.
    ''' </summary>
    Private Sub olvListaBouquet_ModelCanDrop(sender As Object, e As ModelDropEventArgs) Handles olvListaBouquet.ModelCanDrop
        If e.SourceListView.Name = OlvListaCanali.Name Or e.SourceListView.Name = olvListaPreferiti.Name Then
            e.Effect = DragDropEffects.None
            e.InfoMessage = " " + vbLf + msg003 + vbLf + " "
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reorders bouquets by cutting each selected bouquet's favourites out of tb_ListaPreferiti and
    ''' reinserting them at the drop point, then picks the row to select.
    ''' </summary>
    Private Sub olvListaBouquet_ModelDropped(sender As Object, e As ModelDropEventArgs) Handles olvListaBouquet.ModelDropped
        Dim idbouquet As Integer
        Dim indicePref As List(Of ListaPreferiti)
        Dim newIndexDrop As Integer
        Dim sel_Objects As IList = olvListaBouquet.SelectedObjects
        Dim num_insert As Integer = 0
        'evitare il riordino dei canali nel bouquet 
        ' Nothing moves when the target is any of the dragged bouquets, not only the first.
        If Not sel_Objects.Cast(Of Object).Any(Function(b) b.idbouquet = e.TargetModel.idbouquet) Then
            pos_ListaBouquet = e.DropTargetIndex
            For Each item As Object In sel_Objects
                idbouquet = item.idbouquet
                ' FindAll keeps the block in its original order before RemoveAll takes it out, so
                ' the indexes found next refer to the table without that block.
                indicePref = tb_ListaPreferiti.FindAll(Function(k) k.IDBouquet = idbouquet)
                tb_ListaPreferiti.RemoveAll(Function(k) k.IDBouquet = idbouquet)
                If e.DropTargetLocation <> DropTargetLocation.BelowItem Then
                    newIndexDrop = tb_ListaPreferiti.FindIndex(Function(k) k.IDBouquet = pos_ListaBouquet)
                    tb_ListaPreferiti.InsertRange(newIndexDrop, indicePref)
                Else
                    ' Example: dropping bouquets with 3 and 2 favourites below the target puts the
                    ' first block at last+1 and the second at last+1+3.
                    newIndexDrop = tb_ListaPreferiti.FindLastIndex(Function(k) k.IDBouquet = pos_ListaBouquet) + 1 + num_insert
                    ' Each later bouquet dropped below the target is placed after the entries already inserted.
                    num_insert += indicePref.Count
                    tb_ListaPreferiti.InsertRange(newIndexDrop, indicePref)
                End If
            Next
        End If
        ' This runs even when nothing moved. Dragged rows above the target no longer count before
        ' it: rows 2 and 3 dropped on index 6 of 10 items select 6-2=4, and on the last of 7 items
        ' select 6-2+1=5.
        If sender.selectedindices(0) < e.DropTargetIndex Then
            pos_ListaBouquet = e.DropTargetIndex - sender.selectedindices.count + If(sender.items.count = e.DropTargetIndex + 1, 1, 0)
        Else
            pos_ListaBouquet = e.DropTargetIndex
        End If
        olvListaBouquet.SelectedIndex = pos_ListaBouquet
        refresh_olvListaBouquet()
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Refuses drops from the bouquet list, and from the channel list while no bouquet is selected,
    ''' since new favourites need a target bouquet.
    ''' </summary>
    Private Sub olvListaPreferiti_ModelCanDrop(sender As Object, e As ModelDropEventArgs) Handles olvListaPreferiti.ModelCanDrop
        Dim My_id_Canale As Integer
        Dim indiceCanale As Integer = 0
        If e.SourceListView.Name = olvListaBouquet.Name Or (e.SourceListView.Name = OlvListaCanali.Name And olvListaBouquet.SelectedItem Is Nothing) Then
            e.Effect = DragDropEffects.None
            e.InfoMessage = " " + vbLf + msg003 + vbLf + " "
            e.Handled = True
        ElseIf e.SourceListView.Name <> olvListaPreferiti.Name Then
            ' Under GIFly, every selected channel that is already in any bouquet's favourites is
            ' collected by name, one per line. If any are found, the drop is refused and msg005
            ' lists them.
            If s_Setting_Corrente = SettingType.GIFly Then
                indiceCanale = -1
                Dim stringa As String = ""
                For Each canale As Object In OlvListaCanali.SelectedObjects
                    My_id_Canale = canale.id
                    indiceCanale = tb_ListaPreferiti.FindIndex(Function(k) k.idChannel = My_id_Canale)
                    If indiceCanale <> -1 Then
                        stringa = stringa + tb_ListaPreferiti(indiceCanale).CanaleName + vbLf
                    End If
                Next
                If stringa <> "" Then
                    e.Effect = DragDropEffects.None
                    e.InfoMessage = " " + vbLf + Replace(msg005, "XXX", stringa) + vbLf + " "
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Channels dropped from the channel list become favourites of the chosen bouquet at the drop
    ''' point (on the background, after its last favourite); favourites dragged within the list
    ''' move there. The receiver's limits (LimitiSistema) count only channel favourites that are
    ''' not IPTV, as the Adeguamento_ routines do.
    ''' </summary>
    Private Sub olvListaPreferiti_ModelDropped(sender As Object, e As ModelDropEventArgs) Handles olvListaPreferiti.ModelDropped
        ' Marked handled first, so each early exit below also counts as handled.
        e.Handled = True
        Dim bouquet = olvListaBouquet.SelectedObject
        If bouquet Is Nothing Then Exit Sub
        Dim idBouquet As Integer = bouquet.idBouquet
        Dim nuovi As New List(Of ListaPreferiti)
        If e.SourceListView Is olvListaPreferiti Then
            ' Dropping rows onto one of themselves changes nothing.
            If e.TargetModel IsNot Nothing AndAlso e.SourceModels.Contains(e.TargetModel) Then Exit Sub
            For Each riga In e.SourceModels
                Dim idPref As Integer = riga.idpreferiti
                ' The table's own instances are looked up by id, so RemoveAll and the later
                ' InsertRange move those same objects.
                nuovi.Add(tb_ListaPreferiti.Find(Function(k) k.IDPreferiti = idPref))
            Next
            tb_ListaPreferiti.RemoveAll(Function(k) nuovi.Contains(k))
        Else
            ' ModelCanDrop refuses the bouquet list, so models from another list are treated as
            ' channels.
            Dim canali As List(Of ListaCanali) = e.SourceModels.Cast(Of ListaCanali).ToList
            Dim limiti As Integer() = LimitiSistema()
            ' With no limits for the current setting, no count is checked.
            If limiti IsNot Nothing Then
                Dim idCanali = canali.Where(Function(c) Not c.IPTV).Select(Function(c) c.id).ToList
                Dim nelBouquet As Integer = tb_ListaPreferiti.Where(Function(k) k.IDBouquet = idBouquet AndAlso k.FavoriteType = 1).Count
                Dim messaggio As String = ""
                ' Example: with 98 type-1 favourites in the bouquet, 3 new non-IPTV channels and a
                ' cap of 100, the total of 101 exceeds limiti(1).
                If nelBouquet + idCanali.Count > limiti(1) Then
                    messaggio = Replace(Replace(msg015, "XXX", wtb_TipoSistema.First(Function(x) x.key = s_Setting_Corrente).Descrizione), "YYY", limiti(1).ToString)
                ElseIf tb_ListaPreferiti.Where(Function(k) k.FavoriteType = 1).Select(Function(k) k.idChannel).Union(idCanali).Count > limiti(2) Then
                    messaggio = Replace(msg004, "XXX", limiti(2).ToString)
                End If
                If messaggio <> "" Then
                    ' On either message nothing is inserted; the dialog is shown and the handler
                    ' returns.
                    Dim f As New frmMessageBox("Display", messageIcon.Critical, messaggio)
                    f.ShowDialog()
                    Me.Refresh()
                    Exit Sub
                End If
            End If
            ' New favourites take ids above the largest one, as markers and pasted rows do.
            Dim idPreferiti As Integer = If(tb_ListaPreferiti.Count = 0, 0, tb_ListaPreferiti.Max(Function(k) k.IDPreferiti) + 1)
            For Each canale In canali
                ' IPTV channels are written as 4097 entries with their URL, the others as type 1.
                nuovi.Add(New ListaPreferiti With {.IDBouquet = idBouquet, .IDPreferiti = idPreferiti, .idChannel = canale.id, .satPos = canale.satPos,
                          .NomeSatellite = canale.NomeSatellite, .BouquetName = bouquet.BouquetName, .CanaleName = canale.NomeCanale,
                          .TypeBouquet = bouquet.typeBouquet, .SID = canale.SID, .FavoriteType = If(canale.IPTV, 4097, 1)})
                ' Example: with 41 as the largest id, two channels get 42 and 43; an empty table
                ' starts at 0.
                idPreferiti += 1
            Next
        End If
        Dim indice As Integer
        ' With no target row, the rows go after the bouquet's last favourite. If the bouquet has
        ' none, FindLastIndex gives -1, so they go at the start of the table.
        If e.TargetModel Is Nothing Then
            indice = tb_ListaPreferiti.FindLastIndex(Function(k) k.IDBouquet = idBouquet) + 1
        Else
            ' For moves, the dragged rows are already removed, so the target's index is taken in
            ' the shortened table; BelowItem inserts after the target.
            Dim idTarget As Integer = e.TargetModel.idpreferiti
            indice = tb_ListaPreferiti.FindIndex(Function(k) k.IDPreferiti = idTarget) + If(e.DropTargetLocation = DropTargetLocation.BelowItem, 1, 0)
        End If
        tb_ListaPreferiti.InsertRange(indice, nuovi)
        ' The first dropped row is selected once the favourites are shown again.
        pos_ListaPreferiti = PreferitiDelBouquet(idBouquet).IndexOf(nuovi(0))
        refresh_olvListaPreferiti()
    End Sub

End Class
