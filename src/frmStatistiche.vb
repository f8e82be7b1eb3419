' Shows per-satellite channel statistics in a borderless, draggable form. On load it groups the
' global channel list by satellite position and name, counts each kind of channel per group, and
' binds the resulting rows to the ObjectListView. The image getter and the FormatRow handler then
' style those rows. The two close buttons both dispose the form and differ only in the Tag they
' leave behind.
Imports BrightIdeasSoftware

Public Class frmStatistiche

    Private tb_stat As List(Of Statistiche) = New List(Of Statistiche)

    Private Sub frmStatistiche_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Sorting by satPos before GroupBy makes groups appear in ascending position order. Each
        ' group holds at least one channel, so NumCanaliTotali(0) always exists, and position 8888
        ' is shown as "DVB-T". For example, 3 TV channels (1 criptato) plus 2 radio give
        ' tot_canaleTV 3, tot_canaleTVcod 1, tot_canaleRADIO 2 and tot_canale 5. The query is lazy
        ' and runs only when SetObjects enumerates it.
        Dim dst = tb_ListaCanaliGenerali.OrderBy(Function(tb1) tb1.satPos).GroupBy(Function(tb1) New With {Key .gr1 = tb1.satPos, Key tb1.NomeSatellite}, Function(k, do1) New With {k.gr1, k.NomeSatellite, .NumCanaliTotali = do1}).Select(Function(f) New With {.NomeSatellite = If(f.NumCanaliTotali(0).satPos = 8888, "DVB-T", f.NumCanaliTotali(0).NomeSatellite), .tot_canaleTV = (f.NumCanaliTotali.Count(Function(f0) f0.TV)), .tot_canaleTVcod = (f.NumCanaliTotali.Count(Function(f0) f0.TV And f0.criptato)), .tot_canaleTVhd = (f.NumCanaliTotali.Count(Function(f0) f0.HD)), .tot_canaleTV4k = (f.NumCanaliTotali.Count(Function(f0) f0.u4K)), .tot_canaleRADIO = (f.NumCanaliTotali.Count(Function(f0) f0.radio)), .tot_canaleRADIOcod = (f.NumCanaliTotali.Count(Function(f0) f0.radio And f0.criptato)), .tot_canale = (f.NumCanaliTotali.Count)})

        Dim headerStyle = New HeaderFormatStyle()
        headerStyle.SetFont(New Font(pfc.Families(0), 10))
        Me.ObjectListView1.HeaderFormatStyle = headerStyle

        Me.ObjectListView1.FullRowSelect = True
        Me.ObjectListView1.UseCustomSelectionColors = True
        Me.ObjectListView1.HideSelection = False
        Me.ObjectListView1.ShowItemToolTips = True
        Me.ObjectListView1.ShowImagesOnSubItems = True
        Me.ObjectListView1.ShowGroups = False
    
        Me.ObjectListView1.UseFiltering = True

        Me.ObjectListView1.HeaderWordWrap = True


        Me.ObjectListView1.DragSource = New BrightIdeasSoftware.SimpleDragSource
        Me.ObjectListView1.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        Me.ObjectListView1.HighlightForegroundColor = Color.Black
        Me.ObjectListView1.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        Me.ObjectListView1.UnfocusedHighlightForegroundColor = Color.Black
        ' Row images come from the index that olvTipoDelegate returns for each row.
        OlvNomeSatellite.ImageGetter = AddressOf olvTipoDelegate


        ObjectListView1.SetObjects(dst)
        ObjectListView1.Refresh()

    End Sub
    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click

        Me.Cursor = Cursors.Default
        ' Tag is set to "OFF" before disposing, whereas bt_close leaves Nothing, so the two ways
        ' of closing can be told apart.
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub
  
    ''' <summary>
    ''' Rows are anonymous types, so NomeSatellite is read late-bound. The return value is an image
    ''' index: 4 for DVB-T, 5 for IPTV and 2 for any satellite, with an empty string for a missing
    ''' row.
    ''' </summary>
    Private Function olvTipoDelegate(rowObject As Object) As Object

        If rowObject Is Nothing Then
            Return ""
        Else
            If rowObject.NomeSatellite = "DVB-T" Then
                Return 4
            ElseIf rowObject.NomeSatellite = "IPTV" Then
                Return 5
            Else
                Return 2  'sat
            End If
        End If

    End Function

    Private Sub ObjectListView1_BeforeCreatingGroups(sender As Object, e As CreateGroupsEventArgs) Handles ObjectListView1.BeforeCreatingGroups
        ' Clearing the primary sort before grouping keeps the rows in the order the query
        ' produced.
        sender.PrimarySortOrder = SortOrder.None
    End Sub

    Private Sub ObjectListView1_FormatRow(sender As Object, e As FormatRowEventArgs) Handles ObjectListView1.FormatRow
        ' The font is swapped for FontRighe at the item's current size.
        e.Item.Font = FontRighe(e.Item.Font.Size)
        ' A row whose second cell reads exactly "Tot canali" is drawn in red and indented with
        ' spaces. After the prefix is added the text no longer matches, so formatting the row
        ' again does not indent it twice.
        If e.Item.SubItems(1).Text = "Tot canali" Then
            e.Item.ForeColor = Color.Red
            e.Item.SubItems(1).Text = "                  " & e.Item.SubItems(1).Text
        End If
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ImpostaLingua()

        Modulo_Generico.ImpostaFont(Me)

    End Sub
    ''' <summary>
    ''' These fields hold the drag state shared by the three label mouse handlers: whether a drag is
    ''' active and where the button went down.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = System.Windows.Forms.Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove

        If MoveForm Then
            ' e.Location is relative to the label, which moves with the form, so each move shifts
            ' the form by the offset from the press point. Pressing at (10,5) and moving to (14,7)
            ' moves the form by (4,2).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub frmStatistiche_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub frmbase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub ImpostaLingua()

        ' With no language set, the designer texts stay unchanged.
        If s_Lingua = "" Then Exit Sub

        lblTesto.Text = CStr(Modulo_Generico.CercaTraduzione("statistica", s_Lingua))
        btChiudi.Text = CStr(Modulo_Generico.CercaTraduzione("chiudi", s_Lingua))

        OlvNomeSatellite.Text = CStr(Modulo_Generico.CercaTraduzione("nomesatellite", s_Lingua))
        OlvTot_canaleTV.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaletv", s_Lingua))
        OlvTot_CanaleTVcod.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaletvcod", s_Lingua))
        OlvTot_CanaleTVHD.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaletvhd", s_Lingua))
        OlvTot_CanaleRADIO.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaleradio", s_Lingua))
        OlvTot_canaleRADIOcod.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaleradiocod", s_Lingua))
        OlvTot_Canale4K.Text = CStr(Modulo_Generico.CercaTraduzione("totcanaleu4k", s_Lingua))
        OlvTot_canale.Text = CStr(Modulo_Generico.CercaTraduzione("totcanale", s_Lingua))


    End Sub
End Class
