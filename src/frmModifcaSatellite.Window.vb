' Localises this form and fills a set of shared caption and tooltip strings, lets the user drag
' the window by its title label, draws a gray border and sets row fonts in two list views. The
' three mouse handlers share the MoveForm flag and the MoveForm_MousePosition grab point:
' MouseDown sets both, MouseMove reads them and MouseUp clears the flag. The create-satellite
' button rebuilds every tb_ListaSatelliti record below position 8888 from the distinct
' transponders found in tb_ListaCanaliGenerali. It then reports how many records it added.
Partial Public Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Does nothing when s_Lingua is empty, so every caption and string keeps its current value.
    ''' Otherwise each text is looked up by key and language through CercaTraduzione. Besides this
    ''' form's controls, it assigns the des_* and tip_* strings and the ModificaSatellite string,
    ''' which are not tied to a control here.
    ''' </summary>
    Public Sub ImpostaLingua()

        If s_Lingua <> "" Then

            ' The title label and the ModificaSatellite string at the end of this block use the
            ' same "modificasatellite" key, so they always carry the same text.
            Me.lblTesto.Text = CercaTraduzione("modificasatellite", s_Lingua)
            Me.btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)


            ' This caption is not looked up by key. It takes whatever msg044 holds when this
            ' method runs, so msg044 must already be set beforehand.
            lblInfomessage.Text = msg044

            ' Only slots 1 and 2 of des_Gruppo are written here; any other slot keeps its previous
            ' value.
            des_Gruppo(1) = CercaTraduzione("satellite", s_Lingua)
            des_Gruppo(2) = CercaTraduzione("trasponder", s_Lingua)

            ModificaSatellite = CercaTraduzione("modificasatellite", s_Lingua)
            des_Satellite = CercaTraduzione("des_NomeSatellite", s_Lingua)
            des_Terrestre = CercaTraduzione("des_Terrestre", s_Lingua)
            des_frequency = CercaTraduzione("des_frequency", s_Lingua)
            des_BandWidth = CercaTraduzione("des_BandWidth", s_Lingua)
            des_CodeRateHP = CercaTraduzione("des_CodeRateHP", s_Lingua)
            des_CodeRateLP = CercaTraduzione("des_CodeRateLP", s_Lingua)
            des_TrasmissionMode = CercaTraduzione("des_TrasmissionMode", s_Lingua)
            des_GuardInterval = CercaTraduzione("des_GuardInterval", s_Lingua)
            des_HierarchyInformation = CercaTraduzione("des_HierarchyInformation", s_Lingua)
            des_MODD = CercaTraduzione("des_MODD", s_Lingua)
            des_TpFTAflag = CercaTraduzione("des_TpFTAflag", s_Lingua)

            des_Posizioneorbitale = CercaTraduzione("des_Posizioneorbitale", s_Lingua)
            des_Orientamento = CercaTraduzione("des_Orientamento", s_Lingua)

            des_SymRate = CercaTraduzione("des_SymRate", s_Lingua)
            des_Polarization = CercaTraduzione("des_Polarization", s_Lingua)
            des_FEC = CercaTraduzione("des_FEC", s_Lingua)
            des_Inversion = CercaTraduzione("des_Inversion", s_Lingua)
            des_Modulation = CercaTraduzione("des_Modulation", s_Lingua)
            des_StandardTrasm = CercaTraduzione("des_StandardTrasm", s_Lingua)
            des_Pilot = CercaTraduzione("des_pilot", s_Lingua)
            des_input_stream_id = CercaTraduzione("des_input_stream_id", s_Lingua)
            des_pls_code = CercaTraduzione("des_pls_code", s_Lingua)
            des_pls_mode = CercaTraduzione("des_pls_mode", s_Lingua)

            des_RollOff = CercaTraduzione("des_RollOff", s_Lingua)

            des_lnb_power = CercaTraduzione("des_lnb_power", s_Lingua)
            des_lnb_type = CercaTraduzione("des_lnb_type", s_Lingua)

            des_toneburst = CercaTraduzione("des_toneburst", s_Lingua)

            des_k22 = CercaTraduzione("des_k22", s_Lingua)
            des_v12 = CercaTraduzione("des_v12", s_Lingua)

            des_lnb_low = CercaTraduzione("des_lnb_low", s_Lingua)
            des_lnb_high = CercaTraduzione("des_lnb_high", s_Lingua)

            des_TID = CercaTraduzione("des_TID", s_Lingua)
            des_NID = CercaTraduzione("des_NID", s_Lingua)


            '===============TIPS=================

            tip_Satellite = CercaTraduzione("tip_NomeSatellite", s_Lingua)
            tip_Terrestre = CercaTraduzione("tip_Terrestre", s_Lingua)

            tip_frequency = CercaTraduzione("tip_frequency", s_Lingua)
            tip_BandWidth = CercaTraduzione("tip_BandWidth", s_Lingua)
            tip_CodeRateHP = CercaTraduzione("tip_CodeRateHP", s_Lingua)
            tip_CodeRateLP = CercaTraduzione("tip_CodeRateLP", s_Lingua)
            tip_TrasmissionMode = CercaTraduzione("tip_TrasmissionMode", s_Lingua)
            tip_GuardInterval = CercaTraduzione("tip_GuardInterval", s_Lingua)
            tip_HierarchyInformation = CercaTraduzione("tip_HierarchyInformation", s_Lingua)
            tip_MODD = CercaTraduzione("tip_MODD", s_Lingua)
            tip_TpFTAflag = CercaTraduzione("tip_TpFTAflag", s_Lingua)

            tip_Posizioneorbitale = CercaTraduzione("tip_Posizioneorbitale", s_Lingua)
            tip_Orientamento = CercaTraduzione("tip_Orientamento", s_Lingua)

            tip_SymRate = CercaTraduzione("tip_SymRate", s_Lingua)
            tip_Polarization = CercaTraduzione("tip_Polarization", s_Lingua)
            tip_FEC = CercaTraduzione("tip_FEC", s_Lingua)
            tip_Inversion = CercaTraduzione("tip_Inversion", s_Lingua)
            tip_Modulation = CercaTraduzione("tip_Modulation", s_Lingua)
            tip_StandardTrasm = CercaTraduzione("tip_StandardTrasm", s_Lingua)
            tip_Pilot = CercaTraduzione("tip_Pilot", s_Lingua)
            tip_input_stream_id = CercaTraduzione("tip_input_stream_id", s_Lingua)
            tip_pls_code = CercaTraduzione("tip_pls_code", s_Lingua)
            tip_pls_mode = CercaTraduzione("tip_pls_mode", s_Lingua)


            tip_RollOff = CercaTraduzione("tip_RollOff", s_Lingua)

            tip_lnb_power = CercaTraduzione("tip_lnb_power", s_Lingua)
            tip_lnb_type = CercaTraduzione("tip_lnb_type", s_Lingua)

            tip_toneburst = CercaTraduzione("tip_toneburst", s_Lingua)

            tip_k22 = CercaTraduzione("tip_k22", s_Lingua)
            tip_v12 = CercaTraduzione("tip_v12", s_Lingua)

            tip_lnb_low = CercaTraduzione("tip_lnb_low", s_Lingua)
            tip_lnb_high = CercaTraduzione("tip_lnb_high", s_Lingua)

            tip_TID = CercaTraduzione("tip_TID", s_Lingua)
            tip_NID = CercaTraduzione("tip_NID", s_Lingua)


            ' The same key lookups now set the action buttons, the group boxes and their info
            ' labels.
            btAggiungiSat.Text = CercaTraduzione("aggiungisat", s_Lingua)
            btAggiungiTP.Text = CercaTraduzione("aggiungitp", s_Lingua)
            btCancellaTP.Text = CercaTraduzione("cancellatp", s_Lingua)
            btEliminaSat.Text = CercaTraduzione("cancellasat", s_Lingua)
            ' Reuses the "satellite" key already used for des_Gruppo(1).
            trwSatName.Text = CercaTraduzione("satellite", s_Lingua)

            gbcreaSatellite.Text = CercaTraduzione("creasatellite", s_Lingua)
            gbaggiungiSatellite.Text = CercaTraduzione("aggiungisatellite", s_Lingua)
            lblinfoaggiungiSatellite.Text = CercaTraduzione("infoaggiungisatellite", s_Lingua)
            lblinfocreaSatellite.Text = CercaTraduzione("infocreasatellite", s_Lingua)

            trwSR.Text = CercaTraduzione("sr", s_Lingua)


        End If
    End Sub


    ''' <summary>
    ''' Starts a drag only for the left button. It stores the pointer position in label coordinates,
    ''' which MouseMove treats as the fixed grab point.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    ''' <summary>
    ''' The label moves with the form, so the pointer's offset from the grab point is exactly how
    ''' far the form must shift. For example, grabbed at (10,5) with the pointer now at (14,8), the
    ''' form moves by (4,3) and the pointer is back at (10,5) relative to the label.
    ''' </summary>
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' Only a left-button release ends the drag and restores the cursor; releasing another button
    ''' leaves MoveForm set.
    ''' </summary>
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub frmModifcaSatellite_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The border is always drawn around the full client area, not around e.ClipRectangle,
        ' the area being repainted.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Restores the cursor in case a drag left it as NoMove2D, and clears Tag so code that reads
    ''' Tag after the form closes sees Nothing. Dispose closes the form and frees it, so this
    ''' instance cannot be shown again.
    ''' </summary>
    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs for each row the list formats and gives its first three columns one shared font sized
    ''' from the row's own font.
    ''' </summary>
    Private Sub ObjectListView1_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles ObjectListView1.FormatRow

        With e.Item
            ' Each row needs at least three subitems, and pfc needs at least one font family, or
            ' this indexing throws. The rows share the font FontRighe keeps for their size.
            Dim fontRiga = FontRighe(.Font.Size)
            .SubItems.Item(0).Font = fontRiga

            .SubItems.Item(1).Font = fontRiga
            .SubItems.Item(2).Font = fontRiga

        End With

    End Sub

    ''' <summary>
    ''' Only the first column of each tree row gets the font from FontRighe; the other columns keep
    ''' the row's font.
    ''' </summary>
    Private Sub TreeListView1_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles TreeListView1.FormatRow
        With e.Item
            .SubItems.Item(0).Font = FontRighe(.Font.Size)
        End With
    End Sub


    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Filters the channel list to positions below 8888 and orders it by position, frequency, FEC,
    ''' symbol rate and stream id. Distinct then keeps one row per unique combination of all
    ''' selected fields. Channels that share a transponder with identical values collapse into one
    ''' record. A difference in any field, even TpFTAflag, produces a separate record.
    ''' </summary>
    Private Sub btClonaTP_Click(sender As Object, e As EventArgs) Handles btcreaSatellite.Click
        Dim iIndice As Integer = 0
        Dim Rec As ListaSatelliti

        ' The query is deferred, so tb_ListaCanaliGenerali is read again each time the query is
        ' enumerated.
        Dim expression = From tbapp In tb_ListaCanaliGenerali Where tbapp.satPos < 8888 Order By tbapp.satPos, tbapp.frequency, tbapp.FEC, tbapp.SymRate, tbapp.input_stream_id Select tbapp.satPos, tbapp.NomeSatellite, tbapp.frequency, tbapp.FEC, tbapp.SymRate, tbapp.Polarization, tbapp.TID, tbapp.NID, tbapp.input_stream_id, tbapp.pls_code, tbapp.pls_mode, tbapp.Inversion, tbapp.Modulation, tbapp.StandardTrasm, tbapp.pilot, tbapp.RollOff, tbapp.BandWidth, tbapp.CodeRateHP, tbapp.CodeRateLP, tbapp.TrasmissionMode, tbapp.GuardInterval, tbapp.HierarchyInformation, tbapp.MODD, tbapp.TpFTAflag Distinct
        Dim NumeroSat = (From answer In expression Select answer.satPos).Distinct().Count()
        Dim NumeroFrequenze = (From answer In expression Select answer.frequency).Count()
        ' Clears the old records below 8888 before adding new ones, so the rebuild replaces them
        ' instead of appending duplicates. Records at 8888 or above survive and keep their ids,
        ' which the id calculation below counts.
        tb_ListaSatelliti.RemoveAll(Function(f) f.position < 8888)
        For Each answer In expression
            Dim satPos As Integer = answer.satPos
            Dim frequenza As Integer = answer.frequency
            Dim FEC As String = answer.FEC
            Dim SymRate As Integer = answer.SymRate
            Dim Polarization As String = answer.Polarization
            Dim TID As Integer = answer.TID
            Dim NID As Integer = answer.NID
            Dim input_stream_id As Integer = answer.input_stream_id
            Dim pls_code As Long = answer.pls_code
            Dim pls_mode As Integer = answer.pls_mode
            ' Counts one for each distinct row added, and this count becomes the total in the
            ' final message.
            iIndice += 1


            Rec = New ListaSatelliti
            With Rec
                ' The id is one more than the highest id currently in the list, or 0 when the list
                ' is empty. For example, if surviving ids are 3 and 7, the new records get 8, 9
                ' and so on. The list is scanned again on every iteration.
                .id = If(tb_ListaSatelliti.Count = 0, 0, (tb_ListaSatelliti.Select(Function(tb) tb.id).Max) + 1)
                .SatName = answer.NomeSatellite
                ' Every rebuilt record starts with flags 0, whatever the flags of the removed
                ' record were.
                .flags = 0
                .position = answer.satPos
                .frequency = answer.frequency
                .symbol_rate = answer.SymRate
                .polarization = answer.Polarization
                .fec_inner = answer.FEC
                .inversion = answer.Inversion
                .modulation = answer.Modulation
                .system = answer.StandardTrasm
                .pilot = answer.pilot
                .rolloff = answer.RollOff
                .TID = answer.TID
                .NID = answer.NID
                .BandWidth = answer.BandWidth
                .TrasmissionMode = answer.TrasmissionMode
                .GuardInterval = answer.GuardInterval
                .HierarchyInformation = answer.HierarchyInformation
                .MODD = answer.MODD
                .TpFTAflag = answer.TpFTAflag

                .input_stream_id = answer.input_stream_id
                .pls_code = answer.pls_code
                .pls_mode = answer.pls_mode
            End With
            tb_ListaSatelliti.Add(Rec)
        Next
        ' The message text is a fixed literal rather than a CercaTraduzione lookup. ShowDialog
        ' blocks until the user closes it.
        Dim frmgenericmessage As New frmMessageBox("display", messageIcon.info, "Record inseriti : " & iIndice.ToString)
        frmgenericmessage.ShowDialog()
    End Sub

End Class
