''' <summary>
''' A borderless dialog that builds one IPTV channel record from a typed name and URL and appends it
''' to the shared channel list. The first time no satellite entry exists at position 9999, it also
''' adds one. The Apply button is enabled only while both text boxes hold text, which is checked on
''' each key release in either box. Every close path disposes the form: Apply and Close leave Tag as
''' "OFF", while the corner close button leaves it Nothing. Dragging the title label moves the
''' window.
''' </summary>
Public Class frmInputIPTV
    ''' <summary>
    ''' True only between a left-button press and release on the title label, and mouse moves shift
    ''' the form only while it is set.
    ''' </summary>
    Public MoveForm As Boolean
    ''' <summary>
    ''' Point inside the label where the drag began, which serves as the fixed grab offset.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''------------------------------------------------------------------------------------
    Private Sub frmImportIPTV_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        btApplica.Enabled = False
    End Sub
    ''-----------------------------------------------------------------------------------


    '' Creo il nuovo Canale e lo Aggiungo alla mia lista
    Private Sub btApplica_Click(sender As System.Object, e As System.EventArgs) Handles btApplica.Click
        Dim canale As New ListaCanali

        ' '' cerco id alto e aggiungo 1
        If tb_ListaCanaliGenerali.Count = 0 Then
            canale.id = 1
        Else
            ' New id is the highest id plus 1; for example, ids 3, 7 and 5 give 8. An empty list
            ' takes 1 because Max on an empty sequence throws.
            canale.id = (From tb In tb_ListaCanaliGenerali Select tb.id).Max + 1
        End If

        canale.url = txtURLiptv.Text
        canale.IPTV = True
        ' 9999 ties the channel to the satellite entry at position 9999 ensured below.
        canale.satPos = 9999

        ' SIDs are numbered among IPTV channels only, so IPTV SIDs 1 and 2 give 3, and the first
        ' IPTV channel gets 1 whatever other channels exist.
        Dim result3 = From tb As ListaCanali In tb_ListaCanaliGenerali Where tb.IPTV = True Select tb.SID
        If result3.Count > 0 Then
            canale.SID = result3.Max + 1
        Else
            canale.SID = 1
        End If

        canale.NameSpaces = "00000000"
        canale.NomeSatellite = "IPTV"

        If rbTV.Checked = True Then
            ' The TV button gives 0 and anything else gives 1, while the radio and TV flags below
            ' are set the same either way.
            canale.typeCanale = 0
        Else
            canale.typeCanale = 1
        End If

        canale.radio = False
        canale.TV = True
        canale.NomeCanale = txtNomeCanaleIPTV.Text
        canale.Servicetype = 4097

        tb_ListaCanaliGenerali.Add(canale)

        ' Looks for the 9999 satellite so that repeated imports add it only once.
        Dim result2 = From tb1 In tb_ListaSatelliti Where tb1.position = 9999
        Dim result = result2.Count

        If result = 0 Then
            Dim Satellite As New ListaSatelliti
            ' Uses the same highest-plus-one numbering as channel ids, starting at 1 on an empty
            ' list.
            Satellite.id = If(tb_ListaSatelliti.Count = 0, 1, (From tb In tb_ListaSatelliti Select tb.id).Max + 1)
            Satellite.SatName = "IPTV"
            Satellite.position = 9999
            tb_ListaSatelliti.Add(Satellite)
        End If

        btApplica.Enabled = False
        Me.Tag = "OFF"
        Me.Dispose()

    End Sub


    ''--------------------------------------------------------------------------------------------
    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub


    Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub

    Private Sub txtNomeCanaleIPTV_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNomeCanaleIPTV.KeyUp
        ' Both boxes must be non-empty, so clearing either one disables Apply again.
        If txtNomeCanaleIPTV.TextLength > 0 And txtURLiptv.TextLength > 0 Then
            btApplica.Enabled = True
        Else
            btApplica.Enabled = False
        End If
    End Sub

    Private Sub txtURLiptv_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtURLiptv.KeyUp
        If txtNomeCanaleIPTV.TextLength > 0 And txtURLiptv.TextLength > 0 Then
            btApplica.Enabled = True
        Else
            btApplica.Enabled = False
        End If
    End Sub

    ''--------------------------------------------------------
    '' Imposta lingua
    Sub ImpostaLingua()
        ' With an empty language setting, the designer texts stay as they are.
        If s_Lingua <> "" Then
            lblTesto.Text = CercaTraduzione("inputiptv", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btApplica.Text = CercaTraduzione("applica", s_Lingua)
            rbTV.Text = CercaTraduzione("tv", s_Lingua)
            rbRadio.Text = CercaTraduzione("radio", s_Lingua)
            lblNomeCanale.Text = CercaTraduzione("nomecanale", s_Lingua)
            lblURL.Text = CercaTraduzione("url", s_Lingua)
        End If
    End Sub
    ''--------------------------------------------------------

    Public Sub MoveForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            Me.MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If Me.MoveForm Then
            ' Moves the form by how far the pointer has left the grab point. For example, a grab
            ' at (10,5) and a move to (14,9) shift the form by (4,4); the label moves with the
            ' form, so the grab point stays under the pointer.
            Me.Location = Me.Location + (e.Location - Me.MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub frmInputIPTV_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub


    ''-----------------------------------------------------------------------------------
    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        ' Nothing, unlike the "OFF" set by the other close paths, marks a close through this
        ' button.
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

End Class
