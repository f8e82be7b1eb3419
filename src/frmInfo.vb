''' <summary>
''' Aiuto > Info: the program's name and version, with a close button.
''' </summary>
Public Class frmInfo

    ''' <summary>
    ''' Fills the labels with translated text and the product name and version, then calls
    ''' ImpostaFont once all texts are set.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblTesto.Text = CercaTraduzione("infoprogramma", s_Lingua)
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        lblInfo.Text = My.Application.Info.ProductName & vbLf & "ver: " & My.Application.Info.Version.ToString

        ImpostaFont(Me)

    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Close()
    End Sub

    '****************MOVEFORM******************
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' A left-button drag on lblTesto moves the form, and the grab point is kept in label
    ''' coordinates.
    ''' </summary>
    Sub MoveForm_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Sub MoveForm_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' The label moves with the form, so each move shifts it by the cursor's offset from
            ' the grab point: grab (10,5), cursor (14,8) moves it (4,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Sub MoveForm_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmInfo_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        'bordo grigio su ogni lato del Form
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        ' Resets the cursor in case the form closes mid-drag.
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Close()
    End Sub

End Class
