''' <summary>
''' Compares a channel list loaded into a buffer, from a file or from the decoder, with the current
''' general channel list, and lets the user apply chosen differences. Each load handler shows a
''' loader dialog in buffer-only mode, copies the buffer lists (B) and the current lists (A) into
''' this form's fields, then calls confronta. confronta fills the grid with ADD, MOD and DEL rows
''' and enables the apply button only when there is at least one row. The apply handler walks the
''' checked rows, edits the shared global channel, satellite and favourites lists, reports the
''' totals and asks the settings form to reload its channel grid.
''' </summary>
Public Class frmConfrontaFile

    ''' <summary>
    ''' Copy of the buffer channel list just loaded; it supplies the added services and the new
    ''' names and providers.
    ''' </summary>
    Dim tb_ListaCanali_B As New List(Of ListaCanali)
    ''' <summary>
    ''' Copy of the current general channel list taken at load time; it supplies the deleted
    ''' services and the old names and providers.
    ''' </summary>
    Dim tb_ListaCanali_A As New List(Of ListaCanali)
    ''' <summary>
    ''' Satellite copies: B supplies the records added for new satellites, and A supplies names
    ''' looked up by position.
    ''' </summary>
    Dim tb_ListaSatelliti_B As New List(Of ListaSatelliti)
    Dim tb_ListaSatelliti_A As New List(Of ListaSatelliti)

    ''' <summary>
    ''' Totals for the summary message; btApplica_Click sets them to 0 before counting, so only its
    ''' own counting reaches the message.
    ''' </summary>
    Dim tot_add As Integer = 0
    Dim tot_del As Integer = 0
    Dim tot_mod As Integer = 0

    ''' <summary>
    ''' Translated label templates for the added, deleted and modified counts; "XXX" marks where
    ''' confronta writes each number.
    ''' </summary>
    Dim txtInfo1 As String = ""
    Dim txtInfo2 As String = ""
    Dim txtInfo3 As String = ""

    Dim msgapp As String = ""

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        ' Dispose closes and releases the form; nothing is passed back to the caller.
        Me.Dispose()
    End Sub

    Private Sub frmConfrontaFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Stays disabled until confronta finds at least one difference, so nothing can be applied
        ' before a comparison.
        btApplica.Enabled = False

        Dim headerStyle As New BrightIdeasSoftware.HeaderFormatStyle
        headerStyle.SetFont(New Font(pfc.Families(0), 10))

        olvListaServizi.HeaderFormatStyle = headerStyle

        olvListaServizi.FullRowSelect = True

        olvListaServizi.UseCustomSelectionColors = True

        olvListaServizi.HideSelection = False

        olvListaServizi.ShowItemToolTips = True
        olvListaServizi.ShowImagesOnSubItems = True

        olvListaServizi.ShowGroups = False

        olvListaServizi.UseFiltering = True

        olvListaServizi.HeaderWordWrap = True

        olvListaServizi.DragSource = New BrightIdeasSoftware.SimpleDragSource

        olvListaServizi.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaServizi.HighlightForegroundColor = Color.Black

        olvListaServizi.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaServizi.UnfocusedHighlightForegroundColor = Color.Black

        olvListaServizi.CheckBoxes = True

        ' Each row's icon comes from olvServizioDelegate, chosen by the row's channel type.
        OlvServizio.ImageGetter = AddressOf olvServizioDelegate

    End Sub

#Region "CTOR"
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Chiamata necessaria per l'Istanza Form 
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(ContextMenuStrip1)

    End Sub
#End Region

    Sub ImpostaLingua()
        ' With no language selected the designer texts stay, and the three info templates stay
        ' empty.
        If s_Lingua <> "" Then
            lblTesto.Text = CercaTraduzione("confronta", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btApplica.Text = CercaTraduzione("applicavariazioni", s_Lingua)

            tslInfo1.Text = CercaTraduzione("confrontacon", s_Lingua)
            btDaFile.Text = CercaTraduzione("leggifile", s_Lingua)
            btDaDecoder.Text = CercaTraduzione("leggidecoder", s_Lingua)

            OlvAzione.Text = CercaTraduzione("azione", s_Lingua)
            OlvFrequenza.Text = CercaTraduzione("frequenza", s_Lingua)
            OlvPosSat.Text = CercaTraduzione("pos", s_Lingua)
            OlvProvider.Text = CercaTraduzione("provider", s_Lingua)
            txtInfo1 = CercaTraduzione("servaggiunti", s_Lingua)
            txtInfo2 = CercaTraduzione("serveliminati", s_Lingua)
            txtInfo3 = CercaTraduzione("servmodificati", s_Lingua)

            ' Before any comparison the labels show the templates with the placeholder removed.
            lblinfo1.Text = Replace(txtInfo1, "XXX", "")
            lblinfo2.Text = Replace(txtInfo2, "XXX", "")
            lblinfo3.Text = Replace(txtInfo3, "XXX", "")

            cmsSelezionaServiziNonPresenti.Text = CercaTraduzione("selservizinonpresenti", s_Lingua)
            cmsDeselezionaServiziNonPresenti.Text = CercaTraduzione("deselservizinonpresenti", s_Lingua)

            cmsSelezionaServiziPresentiNellaListaBaseVariati.Text = CercaTraduzione("selservizilistavariati", s_Lingua)
            cmsDeselezionaServiziPresentiNellaListaBaseVariati.Text = CercaTraduzione("deselservizilistavariati", s_Lingua)

            cmsSelezionaServiziPresentiSoloNellaListaBase.Text = CercaTraduzione("selservizilista", s_Lingua)
            cmsDeselezionaServiziPresentiSoloNellaListaBase.Text = CercaTraduzione("deselservizilista", s_Lingua)

        End If
    End Sub

    Private Sub btDaFile_Click(sender As Object, e As EventArgs) Handles btDaFile.Click
        Dim ff As New frmCaricaFile
        ff.typeSoloBuffer = True
        ' Modal call: the buffer lists are read only after the dialog closes, and the copies below
        ' are taken whatever the dialog result.
        ff.ShowDialog()

        '- lista del buffer di appoggio ... 
        tb_ListaCanali_B = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)

        '- lista effettiva attuale ... 
        tb_ListaCanali_A = New List(Of ListaCanali)(tb_ListaCanaliGenerali)

        ' New List copies only the list, so later Add and RemoveAll calls on the global lists
        ' during apply do not change these snapshots.
        tb_ListaSatelliti_B = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

        tb_ListaSatelliti_A = New List(Of ListaSatelliti)(tb_ListaSatelliti)

        ' Each new load replaces all four snapshots and rebuilds the grid from scratch.
        confronta()

    End Sub

    Private Sub btDaDecoder_Click(sender As Object, e As EventArgs) Handles btDaDecoder.Click
        Dim ff As New frmCaricaFTP
        ff.typeSoloBuffer = True
        ' Same flow as btDaFile_Click, but the buffer is filled by the decoder loader.
        ff.ShowDialog()

        '- lista del buffer di appoggio ...
        tb_ListaCanali_B = New List(Of ListaCanali)(w_tb_ListaCanaliGenerali)

        '- lista effettiva attuale ...
        tb_ListaCanali_A = New List(Of ListaCanali)(tb_ListaCanaliGenerali)

        tb_ListaSatelliti_B = New List(Of ListaSatelliti)(w_tb_ListaSatelliti)

        tb_ListaSatelliti_A = New List(Of ListaSatelliti)(tb_ListaSatelliti)

        confronta()


    End Sub

    ''' <summary>
    ''' Builds three lazy queries over the snapshots, keyed on frequency, polarization, symbol rate,
    ''' FEC, satellite position, SID, TID and NID. Added rows (x) are the keys in B minus the keys
    ''' in A, with channel type also in the key. Except compares the Key fields of the anonymous
    ''' types by value and drops repeats. Each remaining key is then joined back to B for name, id
    ''' and provider, so a key shared by two B records gives two rows. Deleted rows (x4) do the same
    ''' with A and B swapped and are joined back to A.
    ''' </summary>
    Public Sub confronta()

        '-- servizi aggiunti ... 
        Dim x = From c In (From tbapp In tb_ListaCanali_B
                           Select New With {Key tbapp.typeCanale, Key tbapp.frequency, Key tbapp.Polarization, Key tbapp.FEC, Key tbapp.SymRate, Key tbapp.satPos, Key tbapp.SID, Key tbapp.TID, Key tbapp.NID, Key .oper = "ADD"}).Except(
                           From tbapp In tb_ListaCanali_A
                           Select New With {Key tbapp.typeCanale, Key tbapp.frequency, Key tbapp.Polarization, Key tbapp.FEC, Key tbapp.SymRate, Key tbapp.satPos, Key tbapp.SID, Key tbapp.TID, Key tbapp.NID, Key .oper = "ADD"})
                Group Join p In tb_ListaCanali_B On c.frequency Equals p.frequency And c.Polarization Equals p.Polarization And c.SymRate Equals p.SymRate And c.FEC Equals p.FEC And c.satPos Equals p.satPos And c.SID Equals p.SID And c.TID Equals p.TID And c.NID Equals p.NID Into children = Group
                From child In children.DefaultIfEmpty()
                Select New With {.Frequenza = c.frequency.ToString + " " + c.Polarization + " " + c.SymRate.ToString + " " + c.FEC, .nomeCanale = child.NomeCanale, .nomeCanaleOld = "", .Azione = c.oper, .posSat = c.satPos, .tipoCanale = c.typeCanale, .id = If(child Is Nothing, String.Empty, child.id), .Provider = If(child Is Nothing, String.Empty, child.Provider), .ProviderOld = "", .NID = c.NID, .SID = c.SID, .TID = c.TID}

        '--- servizi modificati ( escludendo gli inseriti ) ... 
        Dim xt = From c In tb_ListaCanali_A
                 Group Join p In tb_ListaCanali_B On c.frequency Equals p.frequency And c.Polarization Equals p.Polarization And c.SymRate Equals p.SymRate And c.FEC Equals p.FEC And c.satPos Equals p.satPos And c.SID Equals p.SID And c.TID Equals p.TID And c.NID Equals p.NID Into children = Group
                 From child In children.DefaultIfEmpty()
                 Where (c.NomeCanale <> If(child Is Nothing, String.Empty, child.NomeCanale) Or c.Provider <> If(child Is Nothing, String.Empty, child.Provider)) And child IsNot Nothing
                 Select New With {.Frequenza = child.frequency.ToString + " " + child.Polarization + " " + child.SymRate.ToString + " " + child.FEC, .nomeCanale = child.NomeCanale, .nomeCanaleOld = c.NomeCanale, .Azione = "MOD", .posSat = child.satPos, .tipoCanale = child.typeCanale, .id = If(c Is Nothing, String.Empty, c.id), .Provider = If(c Is Nothing, String.Empty, child.Provider), .ProviderOld = If(c Is Nothing, String.Empty, c.Provider), .NID = child.NID, .SID = child.SID, .TID = child.TID}

        '-- servizi eliminati ... 
        Dim x4 = From c In (From tbapp In tb_ListaCanali_A
                            Select New With {Key tbapp.typeCanale, Key tbapp.frequency, Key tbapp.Polarization, Key tbapp.FEC, Key tbapp.SymRate, Key tbapp.satPos, Key tbapp.SID, Key tbapp.TID, Key tbapp.NID, Key .oper = "DEL"}).Except(
                            From tbapp In tb_ListaCanali_B
                            Select New With {Key tbapp.typeCanale, Key tbapp.frequency, Key tbapp.Polarization, Key tbapp.FEC, Key tbapp.SymRate, Key tbapp.satPos, Key tbapp.SID, Key tbapp.TID, Key tbapp.NID, Key .oper = "DEL"})
                 Group Join p In tb_ListaCanali_A On c.frequency Equals p.frequency And c.Polarization Equals p.Polarization And c.SymRate Equals p.SymRate And c.FEC Equals p.FEC And c.satPos Equals p.satPos And c.SID Equals p.SID And c.TID Equals p.TID And c.NID Equals p.NID Into children = Group
                 From child In children.DefaultIfEmpty()
                 Select New With {.Frequenza = c.frequency.ToString + " " + c.Polarization + " " + c.SymRate.ToString + " " + c.FEC, .nomeCanale = child.NomeCanale, .nomeCanaleOld = "", .Azione = c.oper, .posSat = c.satPos, .tipoCanale = c.typeCanale, .id = If(child Is Nothing, String.Empty, child.id), .Provider = If(c Is Nothing, String.Empty, child.Provider), .ProviderOld = "", .NID = c.NID, .SID = c.SID, .TID = c.TID}

        ' Modified rows (xt) pair each A record with the B records of the same key, keep only
        ' pairs whose name or provider differ, and take the new values from B and the old ones
        ' from A; channel type is not part of this join. Union merges the three sequences into the
        ' one the grid shows.
        Dim x5 = (From tbappA In x Select tbappA).Union(From tbappc In xt Select tbappc).Union(From tbappb In x4 Select tbappb)

        olvListaServizi.SetObjects(x5)
        olvListaServizi.Refresh()

        ' Each Count runs its query again over the current snapshots; with 3 added services, the
        ' "XXX" in the first template becomes "3".
        lblinfo1.Text = Replace(txtInfo1, "XXX", x.Count.ToString)
        lblinfo2.Text = Replace(txtInfo2, "XXX", x4.Count.ToString)
        lblinfo3.Text = Replace(txtInfo3, "XXX", xt.Count.ToString)

        ' With no differences the message msg051 is shown and the apply button keeps its current
        ' state.
        If x5.Count = 0 Then
            '- nessun elemento ...
            Dim ff As New frmMessageBox("Display", messageIcon.Critical, msg051)
            ff.ShowDialog()
            Me.Refresh()

        Else
            btApplica.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Rows are anonymous objects, so tipocanale is read late-bound. Type 0 gives the TV icon, 1
    ''' the radio icon and any other value the data icon; a null row also gets the TV icon.
    ''' </summary>
    Private Function olvServizioDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return EnOlvListaImages.Tv
        Else
            If rowObject.tipocanale = 0 Then
                Return EnOlvListaImages.Tv
            ElseIf rowObject.tipocanale = 1 Then
                Return EnOlvListaImages.Radio
            Else
                Return EnOlvListaImages.Dati
            End If

        End If
    End Function


    ''' <summary>
    ''' Gives the first nine subitems the private font family while keeping each one's size.
    ''' </summary>
    Private Sub olvListaServizi_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvListaServizi.FormatRow

        For x = 0 To 8
            e.Item.SubItems(x).Font = New Font(pfc.Families(0), e.Item.SubItems(x).Font.Size)
        Next

        ':::serve a colorare 
        If e.Item.SubItems(7).Text = "ADD" Then
            e.Item.ForeColor = Color.Red
        End If

        If e.Item.SubItems(7).Text = "MOD" Then
            e.Item.ForeColor = Color.Green
            ' This runs every time a row is formatted, so these counters grow with each redraw;
            ' btApplica_Click resets them before its own count.
            tot_mod += 1
        End If

        If e.Item.SubItems(7).Text = "DEL" Then
            e.Item.ForeColor = Color.Blue
            tot_del += 1
        End If

    End Sub

    ''' <summary>
    ''' Applies every checked row to the global lists. A row finds its channel only by satellite
    ''' position, NID, TID and SID; frequency, polarization, symbol rate and FEC are not used in the
    ''' lookups.
    ''' </summary>
    Private Sub btApplica_Click(sender As Object, e As EventArgs) Handles btApplica.Click
        '- dovra fare le modifiche alle liste generali ...
        '-  - tb_ListaCanaliGenerali
        '-  - tb_ListaSatelliti

        Dim pos As Integer = 0
        Dim nid As Integer = 0
        Dim tid As Integer = 0
        Dim sid As Integer = 0
        Dim nnumcel As Integer = 0

        Dim txtSatName As String = ""

        '-- conto le modifiche da applicare
        Me.Cursor = Cursors.WaitCursor
        tot_add = 0
        tot_del = 0
        tot_mod = 0

        ' New ids continue past the highest in use: with ids up to 250, the first added service
        ' gets 251 and the next 252. An empty list counts as highest id 0.
        Dim newId As Integer = (From tb In tb_ListaCanaliGenerali Select tb.id).DefaultIfEmpty().Max + 1
        ' Satellite ids follow the same rule as channel ids.
        Dim newSatId As Integer = (From tb In tb_ListaSatelliti Select tb.id).DefaultIfEmpty().Max + 1

        ' CheckedObjects returns the anonymous row objects, so their fields are read late-bound by
        ' name.
        For Each obj In olvListaServizi.CheckedObjects

            '- recupero le info che mi servono da passare ...
            pos = obj.possat

            nid = obj.nid
            tid = obj.tid
            sid = obj.sid

            ' Each row carries exactly one action, so only one of the three branches below runs
            ' for it.
            If obj.azione = "DEL" Then

                '-- cancello quello vecchio ... 
                nnumcel = tb_ListaCanaliGenerali.Find(Function(f) f.satPos = pos And f.NID = nid And f.TID = tid And f.SID = sid).id

                ' Removes every general record that has the found id, then the favourites that
                ' point to that id, so no favourite refers to a removed channel.
                tb_ListaCanaliGenerali.RemoveAll(Function(f) f.id = nnumcel)
                '-- cancello anceh dall'elencop dei preferiti ( per coerenza con il codice ) 
                tb_ListaPreferiti.RemoveAll(Function(f) f.idChannel = nnumcel)
                tot_del += 1
            End If

            If obj.azione = "MOD" Then

                ' The first matching general record gets the new provider and name taken from the
                ' buffer side of the row.
                With tb_ListaCanaliGenerali.Find(Function(f) f.satPos = pos And f.NID = nid And f.TID = tid And f.SID = sid)
                    .Provider = obj.provider
                    .NomeCanale = obj.nomecanale
                End With

                tot_mod += 1
            End If

            If obj.azione = "ADD" Then
                Dim lSat As ListaSatelliti
                ' The satellite name is looked up in the A satellite snapshot by position alone;
                ' when none is found (-1), the buffer record keeps its own name.
                Dim idx As Integer = tb_ListaSatelliti_A.FindIndex(Function(f) f.position = pos)

                If idx = -1 Then
                    txtSatName = ""
                Else
                    txtSatName = tb_ListaSatelliti_A(idx).SatName
                End If

                ' The record added is the one from the B snapshot, found with the same four keys,
                ' and it is given the next free channel id.
                Dim recDwnl As ListaCanali = tb_ListaCanali_B.Find(Function(f) f.satPos = pos And f.NID = nid And f.TID = tid And f.SID = sid)

                recDwnl.id = newId
                recDwnl.NomeSatellite = If(txtSatName = "", recDwnl.NomeSatellite, txtSatName)
                tb_ListaCanaliGenerali.Add(recDwnl)
                tot_add += 1


                ' A satellite record is added only when no global satellite has the same position,
                ' TID and NID. It is taken from B and given the next free satellite id. A second
                ' added service on the same transponder finds the first one's satellite already in
                ' tb_ListaSatelliti and adds none.
                If tb_ListaSatelliti.Find(Function(f) f.position = recDwnl.satPos And f.TID = recDwnl.TID And f.NID = recDwnl.NID) Is Nothing Then

                    lSat = tb_ListaSatelliti_B.Find(Function(f) f.position = recDwnl.satPos And f.TID = recDwnl.TID And f.NID = recDwnl.NID)
                    lSat.SatName = If(txtSatName = "", recDwnl.NomeSatellite, txtSatName)
                    lSat.id = CUInt(newSatId)

                    tb_ListaSatelliti.Add(lSat)
                    newSatId += 1

                End If
                ' newId advances only on ADD, so DEL and MOD rows use up no ids.
                newId += 1
            End If

        Next

        Me.Cursor = Cursors.Default

        ' In the msg050 template, "{" becomes a line break, XXX the modified count, YYY the
        ' deleted count and ZZZ the added count.
        msgapp = Replace(Replace(Replace(Replace(msg050, "{", vbLf), "XXX", tot_mod.ToString), "YYY", tot_del.ToString), "ZZZ", tot_add.ToString)

        Dim ff As New frmMessageBox("Display", messageIcon.info, msgapp)
        ff.ShowDialog()
        Me.Refresh()

        ' Reloads the channel grid of the settings form so that it shows the edited lists before
        ' this form closes.
        eSettings.CaricaGrigliaCanali()

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Checks every ADD row, meaning the services found only in the loaded buffer.
    ''' </summary>
    Private Sub cmsSelezionaServiziNonPresenti_Click(sender As Object, e As EventArgs) Handles cmsSelezionaServiziNonPresenti.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "ADD"
            olvListaServizi.CheckObject(obj)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every ADD row.
    ''' </summary>
    Private Sub cmsDeselezionaServiziNonPresenti_Click(sender As Object, e As EventArgs) Handles cmsDeselezionaServiziNonPresenti.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "ADD"
            olvListaServizi.UncheckObject(obj)
        Next
    End Sub

    ''' <summary>
    ''' Checks every DEL row, meaning the services found only in the current list.
    ''' </summary>
    Private Sub cmsSelezionaServiziPresentiSoloNellaListaBase_Click(sender As Object, e As EventArgs) Handles cmsSelezionaServiziPresentiSoloNellaListaBase.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "DEL"
            olvListaServizi.CheckObject(obj)
        Next
    End Sub
    ''' <summary>
    ''' Unchecks every DEL row.
    ''' </summary>
    Private Sub cmsDeselezionaServiziPresentiSoloNellaListaBase_Click(sender As Object, e As EventArgs) Handles cmsDeselezionaServiziPresentiSoloNellaListaBase.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "DEL"
            olvListaServizi.UncheckObject(obj)
        Next
    End Sub

    ''' <summary>
    ''' Checks every MOD row, meaning the services present in both lists with a different name or
    ''' provider.
    ''' </summary>
    Private Sub cmsSelezionaServiziPresentiNellaListaBaseVariati_Click(sender As Object, e As EventArgs) Handles cmsSelezionaServiziPresentiNellaListaBaseVariati.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "MOD"
            olvListaServizi.CheckObject(obj)
        Next
    End Sub
    ''' <summary>
    ''' Unchecks every MOD row.
    ''' </summary>
    Private Sub cmsDeselezionaServiziPresentiNellaListaBaseVariati_Click(sender As Object, e As EventArgs) Handles cmsDeselezionaServiziPresentiNellaListaBaseVariati.Click
        For Each obj In From tb1 In olvListaServizi.Objects.Cast(Of Object)() Where tb1.Azione = "MOD"
            olvListaServizi.UncheckObject(obj)
        Next
    End Sub

    ''' <summary>
    ''' A left press on the title label starts a drag and stores the press point in label
    ''' coordinates.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        ' Moves the form by the mouse offset from the press point: pressed at (10,5) and now at
        ' (15,8), the form moves 5 right and 3 down. The label moves with the form, so the offset
        ' drops back to zero after each move.
        If MoveForm Then Me.Location = Me.Location + CType(e.Location - MoveForm_MousePosition, Size)
    End Sub
    Public Sub MoveForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        ' Only releasing the left button ends the drag and restores the cursor.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Drag state shared by the three mouse handlers.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Private Sub frmConfrontaFile_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a solid gray border around the client area on each repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click

        Me.Cursor = Cursors.Default
        ' Clears Tag and disposes the form without applying anything.
        Me.Tag = Nothing
        Me.Dispose()

    End Sub


End Class
