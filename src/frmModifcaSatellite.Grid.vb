' Deletes transponders selected in the tree and handles in-place editing of the settings grid.
' Deleting a selected "tp" node uses its position, satellite name, FEC, frequency and polarization
' as one key to remove matching favourites, channels and satellite rows, then rebuilds the tree
' and channel grid. For the grid, CellEditStarting picks an editor control from the row's tipo,
' and CellEditFinishing copies combo text back and sets flag_modificato when the value changed.
' Groups are sorted by OlvordGroup and get a title image and header from their first item's text.
Imports System.Runtime.InteropServices
Imports BrightIdeasSoftware

Partial Public Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form

    Private Sub btCancellaTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancellaTP.Click
        ' Cancellazione di uno o più servizi
        For Each ppitem In TreeListView1.SelectedObjects
            ' Only transponder nodes are deleted; any other selected node types are skipped.
            If ppitem.typenode = "tp" Then
                ' These five values form the key shared by all three removals below.
                wPosSat = ppitem.position
                wSatName = ppitem.satname
                wFEC = ppitem.fec_inner
                wFrequency = ppitem.frequency
                wPolarization = ppitem.polarization

                'Cancella nella tabella Programmi Preferiti
                Dim selezione = From tbapp In tb_ListaCanaliGenerali
                                Where tbapp.satPos = wPosSat And tbapp.NomeSatellite = wSatName And tbapp.FEC = wFEC And tbapp.frequency = wFrequency And
                                    tbapp.Polarization = wPolarization
                                Select tbapp.id
                ' The query is deferred, so it must run before channels are removed from
                ' tb_ListaCanaliGenerali, or it would find no ids and leave orphaned favourites.
                For Each element In selezione
                    Dim tbapp_id As Integer = element
                    ' RemoveAll removes nothing when no favourite matches, so channels that are
                    ' not favourites need no check.
                    tb_ListaPreferiti.RemoveAll(Function(app) app.idChannel = tbapp_id)   ' Se l'elemento esiste va cancellato, se non esiste non ci interessa
                Next
                ' Cancellazione dalla tabella Programmi
                tb_ListaCanaliGenerali.RemoveAll(Function(f) f.satPos = wPosSat And f.NomeSatellite = wSatName And f.FEC = wFEC And f.frequency = wFrequency And
                                 f.Polarization = wPolarization)
                'Cancellazione della tabella Satelliti
                tb_ListaSatelliti.RemoveAll(Function(f) f.position = wPosSat And f.SatName = wSatName And f.fec_inner = wFEC And f.frequency = wFrequency And
                                 f.polarization = wPolarization)
                TreeListView1.ClearObjects()

            End If
        Next
        ' The tree is rebuilt from the updated lists once all selected items are processed, and
        ' the channel grid is reloaded to match.
        CaricaRoot()
        eSettings.CaricaGrigliaCanali()
    End Sub
    Private Function olvGroupFormatterDelegate(app As Object, x As GroupingParameters) As Object
        ' Both the image key and the header come from the first item's text, so every item in a
        ' group is expected to share that text.
        app.titleimage = ImageList2.Images.Keys(ImageList2.Images.IndexOfKey(app.items(0).text))
        app.header = des_Gruppo(app.items(0).text)
        Return (app)
    End Function
    Private Sub ObjectListView1_BeforeCreatingGroups(sender As Object, e As CreateGroupsEventArgs) Handles ObjectListView1.BeforeCreatingGroups
        'Set this event handler and the Group can be sorted on whatever you want
        e.Parameters.PrimarySort = OlvordGroup
        e.Parameters.PrimarySortOrder = SortOrder.Ascending
    End Sub
    Private Sub ObjectListView1_CellEditFinishing(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles ObjectListView1.CellEditFinishing
        If TypeOf e.Control Is ComboBox Then
            ' A combo stores its displayed text, which is the description, and writes it straight
            ' into the row object.
            e.NewValue = DirectCast(e.Control, ComboBox).Text
            e.Column.PutValue(e.RowObject, DirectCast(e.Control, ComboBox).Text)
        End If
        ' The flag is only ever set to True here, so one real change keeps the form marked as
        ' modified.
        If e.Value <> e.NewValue Then
            flag_modificato = True
        End If
        ' Hides the note shown by CellEditStarting.
        lblInfo.Text = ""
        lblInfo.Visible = False
    End Sub
    Private Sub ObjectListView1_CellEditStarting(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles ObjectListView1.CellEditStarting
        ' The row is late-bound and must expose nota, tipo, valoririf and ordgroup.
        Dim modificato As Object = e.RowObject ' recupera la riga da modificare
        Dim cb As New ComboBox
        Dim lb As New Label
        Dim nx As New NumericUpDown
        Dim tbx As New TextBox
        Dim MaxRange As Long = 0
        Dim MinRange As Long = 0
        lblInfo.Text = modificato.nota
        lblInfo.Visible = True
        ' ************* Valore modificabile + Nota *****************
        Select Case e.Column.AspectName
            ' Only the Valore column gets a custom editor; other columns use the default editor.
            Case "Valore"
                If modificato.tipo = TipoVal._combo Then
                    cb.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    cb.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
                    cb.DropDownStyle = ComboBoxStyle.DropDownList
                    cb.FlatStyle = FlatStyle.Popup
                    cb.Items.Clear()
                    ' Each entry is DictionaryEntry(descrizione, key), so DisplayMember "key"
                    ' shows the description.
                    cb.DisplayMember = "key"
                    cb.ValueMember = "value"
                    For Each it In modificato.valoririf
                        cb.Items.Add(New DictionaryEntry(it.descrizione, it.key))
                    Next
                    cb.SelectedIndex = 0
                    cb.Text = e.Value
                    e.Control = cb
                End If
                ' The numeric editor is used only when the current value is numeric; otherwise the
                ' default editor stays.
                If (modificato.tipo = TipoVal._ubyte Or modificato.tipo = TipoVal._uint16 Or modificato.tipo = TipoVal._uint32) AndAlso IsNumeric(e.Value) Then
                    nx.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    nx.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
                    'Setta i valori caso "_ubyte"
                    If modificato.tipo = TipoVal._ubyte Then
                        MaxRange = 255
                    End If
                    If modificato.tipo = TipoVal._uint16 Then
                        MaxRange = 65535
                    End If
                    If modificato.tipo = TipoVal._uint32 Then
                        MaxRange = 4294967295
                    End If
                    ' Unsigned types also accept -1, e.g. _ubyte allows -1 to 255, and a stored -5
                    ' is shown as -1.
                    nx.Minimum = -1
                    nx.Maximum = MaxRange
                    If e.Value < 0 Then
                        nx.Text = -1
                    Else
                        nx.Text = e.Value
                    End If
                    e.Control = nx
                End If
                ' Signed types get their full range, e.g. _int16 allows -32768 to 32767.
                If (modificato.tipo = TipoVal._byte Or modificato.tipo = TipoVal._int16 Or modificato.tipo = TipoVal._int32) AndAlso IsNumeric(e.Value) Then
                    nx.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    nx.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
                    If modificato.tipo = TipoVal._byte Then
                        MaxRange = 127
                        MinRange = -128
                    End If
                    If modificato.tipo = TipoVal._int16 Then
                        MaxRange = 32767
                        MinRange = -32768
                    End If
                    If modificato.tipo = TipoVal._int32 Then
                        MaxRange = 2147483647
                        MinRange = -2147483648
                    End If
                    nx.Minimum = MinRange
                    nx.Maximum = MaxRange
                    nx.Text = e.Value
                    e.Control = nx
                End If
                ' A modal dialog opens as soon as editing starts, and its result becomes the new
                ' value shown in a label.
                If modificato.tipo = TipoVal._multi_int16 Then
                    lb.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    lb.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
                    Dim rf As New frmInputMultiBox
                    rf.valore = e.Value
                    rf.Tipo = 10
                    rf.Testo = msg001
                    rf.ShowDialog()
                    e.NewValue = rf.valore
                    lb.Text = rf.valore
                    rf.Dispose()
                    e.Control = lb
                End If
                If modificato.tipo = TipoVal._string Then
                    tbx.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    tbx.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
                    tbx.Text = e.Value
                    ' The text box is named after the row's ordgroup.
                    tbx.Name = modificato.ordgroup
                    e.Control = tbx
                End If

        End Select
    End Sub
End Class
