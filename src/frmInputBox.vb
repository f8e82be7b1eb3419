''' <summary>
''' A text-input dialog. The caller sets Testo, which Load shows in lblInput. Saving stores the
''' entered text in Tag and disposes the form, while either close button sets Tag to Nothing. The
''' three lblTesto mouse handlers share MoveForm and MoveForm_MousePosition so that dragging that
''' label moves the window.
''' </summary>
Public Class frmInputBox

    Public Testo As String, Lunghezza As Integer
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Private Sub btSalva_Click(sender As System.Object, e As System.EventArgs) Handles btSalva.Click
        ' With empty input the click does nothing and the form stays open, so Tag only ever
        ' receives non-empty text.
        If txtInput.Text <> "" Then
            Me.Tag = txtInput.Text
            Me.Dispose()
        End If
    End Sub

    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Imposta la lingua per il form.
    ''' </summary>
    Public Sub ImpostaLingua()
        ' When no language is set, the captions from the designer are left as they are.
        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("salva", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            lblTesto.Text = CercaTraduzione("input", s_Lingua)
        End If
    End Sub

    ''' <summary>
    ''' Costruttore. Chiamato solo all'inizializzazione.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' This runs before the caller can assign Testo, which is why Testo is applied later in
        ' Load.
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub


    Private Sub frmInputBox_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        lblInput.Text = Testo
    End Sub

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The grab point is stored in lblTesto coordinates.
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' The label moves with the form, so each move shifts the form by the pointer's offset
            ' from the grab point. For example, grabbing at (10,5) and moving to (14,8) shifts the
            ' form by (4,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmInputBox_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a solid gray line around the whole client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
End Class
