' Shows a text message with an icon taken from ImageList1, either as a notice with a single close
' button or as a yes/no question. The constructor first sets default captions and then replaces
' them for the chosen mode. Callers read Risposta after the form closes. Dragging lblTesto with
' the left button moves the window.
Imports System
Imports System.Windows.Forms
Imports vb = Microsoft.VisualBasic
Imports System.Drawing

Public Class frmMessageBox

    ''' <summary>
    ''' Tipo is compared case-insensitively with "DISPLAY"; any other value gives the yes/no layout.
    ''' It must not be Nothing.
    ''' </summary>
    Public Property Tipo As String
    ''' <summary>
    ''' Icona must be a valid index into ImageList1.Images.
    ''' </summary>
    Public Property Icona As Integer
    Public Property Testo As String
    ''' <summary>
    ''' Risposta is True only after btSalva is clicked; closing any other way leaves it False.
    ''' </summary>
    Public Property Risposta As Boolean


    Private Sub frmMessaggio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click
        Risposta = True
        Me.Refresh()
        Me.Close()
    End Sub
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Risposta = False
        Me.Refresh()
        Me.Close()
    End Sub

    Public Sub New(ByVal wTipo As String, ByVal wIcona As Integer, ByVal wTesto As String)
        InitializeComponent()
        Tipo = wTipo
        Icona = wIcona
        Testo = wTesto
        ' The branch below overwrites the captions that ImpostaLingua sets, so it must run after
        ' this call.
        ImpostaLingua()
        ImpostaFont(Me)

        If Tipo.ToUpper = "DISPLAY" Then
            btSalva.Visible = False
            btChiudi.Visible = True
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            lblInfo.Text = Testo
        Else
            btSalva.Visible = True
            btChiudi.Visible = True
            btChiudi.Text = CercaTraduzione("NO", s_Lingua)
            btSalva.Text = CercaTraduzione("SI", s_Lingua)
            lblInfo.Text = Testo
        End If

        PictureBox1.Image = ImageList1.Images(Icona)
        ' This adds 200 pixels of room to the label's height, so a 40-pixel label gives a form
        ' height of 240.
        Me.Height = (100 + lblInfo.Height + 100)
    End Sub
    Sub ImpostaLingua()
        btSalva.Text = CercaTraduzione("salva", s_Lingua)
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        lblTesto.Text = CercaTraduzione("info", s_Lingua)
    End Sub

#Region "Gestisce e sposta la Form con il mouse"
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' This stores where the pointer grabbed lblTesto, in the label's own coordinates.
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' If the grab was at (10,5) and the pointer is now at (15,8), the form shifts by
            ' (5,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub frmMessageBox_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' A gray outline is drawn around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
    Private Sub bt_close_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
#End Region


End Class
