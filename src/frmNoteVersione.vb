Imports System.IO
Imports System.Text
Public Class frmNoteVersione

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        lblTesto.Text = CercaTraduzione("note", s_Lingua)

        ImpostaFont(Me)

    End Sub

    Private Sub frmNoteVersione_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Info As String = ""

        Try
            'Se il resource file qui' sotto e' stato creato, 
            ' dovra' essere creato con ENcoding.Default
            Using sr As New StreamReader(Application.StartupPath & "\readme.txt", Encoding.Default)
                Info = sr.ReadToEnd
                rtbInfocorpo.AppendText(Info)
            End Using
        Catch
            ' If the file is missing or unreadable, Info is still empty here, so the box stays
            ' blank and no error is shown.
            rtbInfocorpo.AppendText(Info)
        End Try
        ' Appending leaves the caret at the end; moving it back to 0 shows the notes from the top.
        rtbInfocorpo.SelectionStart = 0
        rtbInfocorpo.ScrollToCaret()
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Dispose()
    End Sub

    '****************MOVEFORM******************
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    '******************************************

    '****************MOVEFORM******************
    Sub MoveForm_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        '***COMMENTA SE NON VUOI CHE SI SPOSTI***

        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If

    End Sub

    Sub MoveForm_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        '***COMMENTA SE NON VUOI CHE SI SPOSTI***

        If MoveForm Then
            ' e.Location is relative to lblTesto, which moves with the form, so adding its shift
            ' from the grab point keeps that point under the cursor. Grabbed at (10,5) and now at
            ' (14,8), the form moves by (4,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If

    End Sub

    Sub MoveForm_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        '***COMMENTA SE NON VUOI CHE SI SPOSTI***

        'Se l'utente molla il tasto sinistro,
        'fermiamo lo spostamento del form
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub frmNoteVersione_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        'Questo ci serve ad avere un bordo di colore grigio su ogni lato
        'del Form
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click

        Me.Cursor = Cursors.Default

        Me.Tag = Nothing
        Me.Dispose()
    End Sub

End Class
