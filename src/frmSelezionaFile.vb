Public Class frmSelezionaFile
    'Aggiungere proprietà da passare al form
    Private m_Icona As Integer
    Private m_lista As System.Array
    Private m_Risposta As String = Boolean.FalseString
    Private m_fileSelect As String

    Public Property Icona() As Integer
        Get
            Return m_Icona
        End Get
        Set(ByVal value As Integer)
            m_Icona = value
        End Set
    End Property

    Public Property lista() As System.Array
        Get
            Return m_lista
        End Get
        Set(ByVal value As System.Array)
            m_lista = value
        End Set
    End Property

    ''' <summary>
    ''' The value is kept as text in m_Risposta and converted to and from Boolean on each access.
    ''' </summary>
    Public Property Risposta() As Boolean
        Get
            Return m_Risposta
        End Get
        Set(ByVal value As Boolean)
            m_Risposta = value
        End Set
    End Property
    Public Property fileSelect() As String
        Get
            Return m_fileSelect
        End Get
        Set(ByVal value As String)
            m_fileSelect = value
        End Set
    End Property

    Private Sub frmSelezionaFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' lista must be assigned before the form loads. Each element is turned into a string and
        ' shown only by its file name.
        For Each riga In lista
            ListBox1.Items.Add(System.IO.Path.GetFileName(CStr(riga)))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Holds only the displayed file name, with no folder, and keeps the previous value until
        ' the selection changes.
        fileSelect = ListBox1.SelectedItem

    End Sub

    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click
        Risposta = False
        Me.Close()
    End Sub

    Private Sub btSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click
        ' True does not mean a file was chosen. If the user never picked one, fileSelect stays
        ' Nothing.
        Risposta = True
        Me.Close()
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Me.ControlBox = False

        ' This must run after InitializeComponent, which creates the controls whose captions it
        ' sets.
        ImpostaLingua()
        ImpostaFont(Me)
        btSalva.Visible = True
        btChiudi.Visible = True

    End Sub
    Sub ImpostaLingua()
        ' With no language set, the designer captions stay.
        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("carica", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            lblTesto.Text = CercaTraduzione("selezionafile", s_Lingua)
        End If
    End Sub

#Region "Frame"
    Public MoveForm As Boolean
    ''' <summary>
    ''' The grab point is in lblTesto coordinates. Because lblTesto moves with the form, the mouse
    ''' offset from that point equals the drag distance: grabbed at (10,5) and now at (14,8), the
    ''' form shifts by (4,3).
    ''' </summary>
    Public MoveForm_MousePosition As Point
    ''' <summary>
    ''' Add this handler to the MouseDown event of any control you wish to use to
    ''' drag this window.  Handlers for the MouseDown, MouseUp, and MouseMove
    ''' events are defined in this class.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        ' Make sure the user left-clicked on the window and not right-clicked.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Indicate that window is being moved.
            MoveForm = True
            ' Update cursor icon to move icon.
            Me.Cursor = Cursors.NoMove2D
            ' Save current mouse position.
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    ''' <summary>
    ''' Add this handler to the MouseMove event of any control you wish to use
    ''' to drag this window.  Handlers for the MouseDown, MouseUp, and MouseMove
    ''' events are defined in this class.
    ''' </summary>
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        ' Check if the window is being moved, and the user's left mouse button is
        ' depressed.
        If MoveForm Then
            ' Move the form by changing its location by the offset of the mouse's
            ' movement.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    ''' <summary>
    ''' Add this handler to the MouseUp event of any control you wish to use to
    ''' drag this window.  Handlers for the MouseDown, MouseUp, and MouseMove
    ''' events are defined in this class.
    ''' </summary>
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        ' Make sure the user left-clicked on the window and not right-clicked.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Indicate that the window is no longer being moved.
            MoveForm = False
            ' Revert cursor icon to default.
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub frmSelezionaFile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
    ''' <summary>
    ''' This close path sets neither Risposta nor fileSelect.
    ''' </summary>
    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
#End Region
End Class
