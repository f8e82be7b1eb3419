''' <summary>
''' Reads a local M3U playlist, lists each channel as a checkable row, and appends the checked
''' channels to the shared tb_ListaCanaliGenerali as IPTV entries. btDownload_Click parses the file
''' into tb_riga_canaleIPTV and binds it to olvListaCanaliIPTV. ItemChecked keeps btApplica enabled
''' only while a row is checked. btApplica_Click builds one ListaCanali per checked row and makes
''' sure tb_ListaSatelliti holds a satellite at position 9999. Closing through btApplica or btChiudi
''' sets Tag to "OFF" before disposing, while bt_close sets it to Nothing; dragging lblTesto moves
''' the form using MoveForm and MoveForm_MousePosition.
''' </summary>
Public Class frmImportIPTV
    Inherits Form

    ''' <summary>
    ''' Parsed playlist entries, cleared on every newly chosen file; they are the objects the list
    ''' view shows and returns through CheckedObjects.
    ''' </summary>
    Dim tb_riga_canaleIPTV As List(Of canaleIPTV) = New List(Of canaleIPTV)
    Private Sub frmImportIPTV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Apply and the select/deselect menu items stay disabled until a playlist has been parsed
        ' into the list.
        btDownload.Enabled = True
        btApplica.Enabled = False
        cmsSelezionaElementi.Enabled = False
        cmsDeselezionaElementi.Enabled = False

        'HEADER DELLA LISTA
        Dim headerFormat As New BrightIdeasSoftware.HeaderFormatStyle()
        headerFormat.SetFont(New Font(pfc.Families(0), 10))
        olvListaCanaliIPTV.HeaderFormatStyle = headerFormat
        olvListaCanaliIPTV.FullRowSelect = True
        olvListaCanaliIPTV.UseCustomSelectionColors = True
        olvListaCanaliIPTV.HideSelection = False
        olvListaCanaliIPTV.ShowItemToolTips = True
        olvListaCanaliIPTV.ShowImagesOnSubItems = True
        olvListaCanaliIPTV.ShowGroups = False
        olvListaCanaliIPTV.UseFiltering = True
        olvListaCanaliIPTV.HeaderWordWrap = True
        olvListaCanaliIPTV.DragSource = New BrightIdeasSoftware.SimpleDragSource()

        olvListaCanaliIPTV.HighlightBackgroundColor = Color.FromArgb(180, 230, 255)
        olvListaCanaliIPTV.HighlightForegroundColor = Color.Black
        olvListaCanaliIPTV.UnfocusedHighlightBackgroundColor = Color.FromArgb(180, 230, 255)
        olvListaCanaliIPTV.UnfocusedHighlightForegroundColor = Color.Black

        olvListaCanaliIPTV.CheckBoxes = True

        ' With no header checkbox, checking every row is done only through the context menu items.
        OlvNomeIPTV.HeaderCheckBox = False

    End Sub

    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click

        ' Reads a playlist from disk, not from the network, despite the button name.
        Dim nomeCanale_temp As String = ""
        Dim CredenzialiAccesso As String = ""

        'INSERISCE LE CREDENZIALI DI ACCESSO ALL'URL
        If chkCredenziali.Checked = True Then
            CredenzialiAccesso = "://" & txtUserIPTV.Text & ":" & txtPasswordIPTV.Text & "@"
        Else
            CredenzialiAccesso = "://"
        End If

        'ricerca file M2U da importare
        OpenFileDialog1.InitialDirectory = "c:\\"
        OpenFileDialog1.Filter = "iptv files (*.m3u)|*.m3u"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.ShowDialog()

        ' A cancelled dialog leaves FileName empty on first use, so the previous list is kept
        ' rather than cleared.
        If OpenFileDialog1.FileName <> "" Then
            tb_riga_canaleIPTV.Clear()

            Dim webDataFile As String
            Try
                Me.Cursor = Cursors.WaitCursor

                ' Read the file
                webDataFile = System.IO.File.ReadAllText(OpenFileDialog1.FileName)

                ' Each line is a single entry. Split it into lines
                Dim webDataLines() As String = Split(Replace(webDataFile, vbCrLf, vbLf), vbLf)
                For t = 0 To webDataLines.Length - 1
                    ' The lines are each comma-separated. Split them up too.
                    Dim webData() As String = Split(webDataLines(t), ",")
                    'the number of entries in the lines may vary. Only process correctly formatted ones.
                    If webData.Length > 1 Then
                        'il nome è al secondo posto
                        nomeCanale_temp = Trim(webData(1))
                        'l'url è la riga successiva con "://" in sostituzione con "://user:password@"

                        Dim tb_aggiungi As canaleIPTV = New canaleIPTV()
                        tb_aggiungi.nomeCanaleIPTV = nomeCanale_temp
                        tb_aggiungi.URLCanaleIPTV = Replace(webDataLines(t + 1), "://", CredenzialiAccesso)
                        ' Advancing t here skips the URL line, so the loop's own step lands on the
                        ' next header.
                        t = t + 1

                        tb_riga_canaleIPTV.Add(tb_aggiungi)

                    End If
                Next

                olvListaCanaliIPTV.SetObjects(tb_riga_canaleIPTV)
                cmsSelezionaElementi.Enabled = True
                cmsDeselezionaElementi.Enabled = True
                ' Apply stays off after loading; ItemChecked turns it on once the user checks a
                ' row.
                btApplica.Enabled = False
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' Any read or parse failure restores the cursor and shows msg034.
                ' tb_riga_canaleIPTV may then hold a partial list that is not rebound.
                Me.Cursor = Cursors.Default
                Dim MessageBoxVB As New frmMessageBox("Display", messageIcon.info, msg034)
                MessageBoxVB.ShowDialog()
                Me.Refresh()
            End Try
        End If

    End Sub

    Private Sub btApplica_Click(sender As Object, e As EventArgs) Handles btApplica.Click

        'CONTROLLI VARI
        If olvListaCanaliIPTV.CheckedObjects.Count = 0 Then
            Dim MessageBoxVB As New frmMessageBox("Display", messageIcon.info, msg052)
            MessageBoxVB.ShowDialog()
            Me.Refresh()
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

            ' Elem is late bound, so urlCanaleIPTV resolves case-insensitively to URLCanaleIPTV.
            ' The id is recomputed after every Add, so an existing max of 10 gives checked rows
            ' 11, 12 and so on.
            For Each Elem In olvListaCanaliIPTV.CheckedObjects
                Dim aggiungi As New ListaCanali

                'codice sid locale
                '------------------------------
                If tb_ListaCanaliGenerali.Count = 0 Then
                    aggiungi.id = 1
                Else
                    'takes the max ID value
                    aggiungi.id = tb_ListaCanaliGenerali.Select(Function(tb) tb.id).Max + 1
                End If


                aggiungi.url = Elem.urlCanaleIPTV

                aggiungi.IPTV = True
                ' 9999 links these channels to the IPTV satellite entry created below with the
                ' same position.
                aggiungi.satPos = 9999

                'SID
                '---------------
                Dim tmpSid As IEnumerable(Of Integer) = tb_ListaCanaliGenerali.Where(Function(tb) tb.IPTV).Select(Function(tb) tb.SID)
                ' SIDs are numbered only among IPTV channels, so the first IPTV channel gets 1 and
                ' each later one gets the current IPTV maximum plus 1.
                aggiungi.SID = If((tmpSid.Count > 0), tmpSid.Max + 1, 1)


                aggiungi.NameSpaces = "00000000"
                aggiungi.NomeSatellite = "IPTV"
                aggiungi.typeCanale = 0
                aggiungi.radio = False
                aggiungi.TV = True
                aggiungi.NomeCanale = Elem.nomeCanaleIPTV
                aggiungi.Servicetype = 4097

                tb_ListaCanaliGenerali.Add(aggiungi)
            Next


        'AGGIUNTA SATELLITE
        '-----------------------------------------------
        If olvListaCanaliIPTV.CheckedObjects.Count > 0 Then

                Dim tb_Satellite As IEnumerable(Of ListaSatelliti) = tb_ListaSatelliti.Where(Function(tb1) tb1.position = 9999)

                ' The IPTV satellite is added only if no satellite already sits at 9999, so
                ' repeated imports don't duplicate it.
                If tb_Satellite.Count = 0 Then
                Dim aggiungi As New ListaSatelliti
                    If tb_ListaSatelliti.Count = 0 Then
                        aggiungi.id = 1
                    Else
                        aggiungi.id = tb_ListaSatelliti.Select(Function(tb) tb.id).Max + 1
                    End If
                    aggiungi.SatName = "IPTV"
                    aggiungi.position = 9999

                    tb_ListaSatelliti.Add(aggiungi)
                End If
            End If

        Me.Cursor = Cursors.Default
            btApplica.Enabled = False
        ' "OFF" marks a normal close, matching btChiudi; bt_close clears Tag instead.
        Me.Tag = "OFF"
        Dispose()
    End Sub


    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub

    Private Sub olvListaCanaliIPTV_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvListaCanaliIPTV.FormatRow
        ' Every row's font is replaced through FontRighe, keeping the current size.
        e.Item.Font = FontRighe(e.Item.Font.Size)
    End Sub

    Private Sub olvListaCanaliIPTV_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles olvListaCanaliIPTV.ItemChecked
        ' sender is used late bound; the button state follows whether any row is still checked
        ' after this change.
        If sender.CheckedIndices.Count > 0 Then
            btApplica.Enabled = True
        Else
            btApplica.Enabled = False
        End If
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ImpostaLingua()
        ' Translation and fonts are applied after InitializeComponent because they touch controls
        ' that it creates.
        ImpostaFont(Me)
        ImpostaFont(ContextMenuStrip1)


    End Sub

    Public Sub ImpostaLingua()
        ' An empty s_Lingua leaves the designer texts unchanged.
        If s_Lingua <> "" Then
            Me.lblTesto.Text = CercaTraduzione("importiptv", s_Lingua)

            Me.btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            Me.btApplica.Text = CercaTraduzione("applica", s_Lingua)
            Me.btDownload.Text = CercaTraduzione("download", s_Lingua)

            Me.lblInfo.Text = CercaTraduzione("scaricaiptv", s_Lingua)
            Me.chkCredenziali.Text = CercaTraduzione("credenziali", s_Lingua)

            Me.cmsSelezionaElementi.Text = CercaTraduzione("selezionacanaliiptv", s_Lingua)
            Me.cmsDeselezionaElementi.Text = CercaTraduzione("deselezionacanaliiptv", s_Lingua)
        End If
    End Sub

    Private Sub cmsSelezionaElementi_Click_1(sender As Object, e As EventArgs) Handles cmsSelezionaElementi.Click
        Me.Cursor = Cursors.WaitCursor
        olvListaCanaliIPTV.CheckAll()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmsDeselezionaElementi_Click_1(sender As Object, e As EventArgs) Handles cmsDeselezionaElementi.Click
        Me.Cursor = Cursors.WaitCursor
        olvListaCanaliIPTV.UncheckAll()

        Me.Cursor = Cursors.Default
    End Sub

    Public Sub MoveForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' Stores the press point in lblTesto coordinates, which MoveForm_MouseMove uses as the
            ' drag anchor.
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' The label moves together with the form, so the offset from the anchor is the drag
            ' distance: a press at (10,5) and a move to (14,8) shift the form by (4,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Releasing the left button ends the drag, so further moves no longer shift the form.
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    Private Sub frmImportIPTV_Paint(ByVal sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray frame around the client area on each repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        ' Unlike btChiudi and btApplica, this close leaves Tag as Nothing instead of "OFF".
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
