''' <summary>
''' Lists each distinct non-IPTV satellite found in the general channel list, lets the user check
''' some, and after confirmation removes every entry matching a checked satellite's position and
''' name from the satellite, favourites and general channel lists. Load builds each list item with
''' the position as image key and the text "position - name". Save reads both back and hands them to
''' CancellaSatellite, which strips the prefix to recover the name. Before disposing, the form's Tag
''' is left as "ON" after deletion, "OFF" from btChiudi, or Nothing from bt_close. Dragging the
''' label moves the window.
''' </summary>
Public Class frmCancellaSatellite
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Carica il form visualizzando la lista dei satelliti
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCancellaSatellite_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        lvSatelliti.Items.Clear()
        'Carica la lista dei satelliti
        For Each SatName In From tbapp In tb_ListaCanaliGenerali Where Not tbapp.IPTV Select New With {Key .NomeSatellite = tbapp.NomeSatellite, Key .satPos = tbapp.satPos} Distinct
            ' The image key carries the raw position as a string, which btSalva_Click later passes
            ' back as the integer position.
            lvSatelliti.Items.Add(displayPosSat(SatName.satPos) & " - " & SatName.NomeSatellite, SatName.satPos.ToString)
        Next
        lvSatelliti.CheckBoxes = True
    End Sub
    ''' <summary>
    ''' Restituisce la posizione sull'orbita del satellite
    ''' </summary>
    ''' <param name="pos"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function displayPosSat(ByVal pos As Integer) As String
        ' Positions are tenths of a degree, with the sign giving the side. For example, 192 gives
        ' "19.2 E" and -50 gives "5 W". The values 8888 and 7777 are shown as DVB-T and CABLE
        ' instead.
        If pos = 8888 Then
            Return ("DVB-T")
        ElseIf pos = 7777 Then
            Return ("CABLE")
        ElseIf pos < 0 Then
            Return ((pos / -10).ToString & " W")
        Else
            Return ((pos / 10).ToString & " E")
        End If
    End Function
    ''' <summary>
    ''' Salva le modifiche
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btSalva_Click(sender As Object, e As System.EventArgs) Handles btSalva.Click

        Dim msgbox As New frmMessageBox(("Input"), 0, msg048)
        msgbox.ShowDialog()
        Me.Refresh()
        ' Nothing is deleted unless the user confirms in the dialog.
        If msgbox.Risposta = True Then
            'Avvia la cancellazione dei satelliti
            Me.Cursor = Cursors.WaitCursor
            For Each sat In lvSatelliti.Items
                If sat.Checked = True Then
                    ' sat is late-bound here, so the string image key is converted to the Integer
                    ' pos on the call.
                    CancellaSatellite(sat.imagekey, sat.text)
                End If
            Next

            Me.Dispose()
            Me.Tag = "ON"
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    ''' <summary>
    ''' Effettua la cancellazione del satellite e dei canali
    ''' </summary>
    ''' <param name="pos"></param>
    ''' <param name="nomesat"></param>
    ''' <remarks></remarks>
    Sub CancellaSatellite(ByVal pos As Integer, ByVal nomesat As String)
        Dim nome As String
        ' Cut nome satellite
        nome = Mid((nomesat), InStr(nomesat, " - ") + 3)
        'Cancella satellite
        tb_ListaSatelliti.RemoveAll(Function(f) f.position = pos And f.SatName = nome)
        'Cancella nella lista dei preferiti
        tb_ListaPreferiti.RemoveAll(Function(f) f.satPos = pos And f.NomeSatellite = nome)
        'Cancellao nella lista generale
        tb_ListaCanaliGenerali.RemoveAll(Function(f) f.satPos = pos And f.NomeSatellite = nome)
    End Sub
    ''' <summary>
    ''' Chiude il form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btChiudi_Click(sender As Object, e As System.EventArgs) Handles btChiudi.Click
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ImpostaLingua()
        'imposta font
        ImpostaFont(Me)

    End Sub
    Public Sub ImpostaLingua()
        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("cancella", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            lblTesto.Text = CercaTraduzione("cancellasatellite", s_Lingua)
            cmsOperazioniSat_Select_tutti_sat.Text = CercaTraduzione("selezionasatelliti", s_Lingua)
            cmsOperazioniSat_Inverte_tutti_sat.Text = CercaTraduzione("invertiselezione", s_Lingua)
            cmsOperazioniSat_deSelect_tutti_sat.Text = CercaTraduzione("deselezionasatelliti", s_Lingua)
        End If
    End Sub
    Private Sub OperazioneSat_Click(sender As Object, e As System.EventArgs) Handles cmsOperazioniSat_deSelect_tutti_sat.Click _
        , cmsOperazioniSat_Select_tutti_sat.Click _
        , cmsOperazioniSat_Inverte_tutti_sat.Click
        'operazione sui satelliti
        For Each sat As ListViewItem In lvSatelliti.Items
            ' The sender's Tag picks the action: "ON" checks every item, "OFF" unchecks every
            ' item, and "INV" flips each item.
            If sender.tag = "ON" Then sat.Checked = True
            If sender.tag = "OFF" Then sat.Checked = False
            If sender.tag = "INV" Then sat.Checked = Not sat.Checked
        Next
    End Sub
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    Public Sub MoveForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' e.Location is relative to the label, which moves with the form. For example,
            ' pressing at (10,5) and moving to (30,8) shifts the form by (20,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmCancellaSatellite_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' Paints a solid gray border around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        ' A Nothing Tag distinguishes this close button from btChiudi, which leaves "OFF".
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

End Class
