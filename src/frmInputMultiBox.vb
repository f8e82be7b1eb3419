''' <summary>
''' Shows a semicolon-separated list in valore as one entry per line and lets the user edit it. On
''' save, the non-empty lines are joined back into valore, each followed by a semicolon. When Tipo
''' is 10, any non-numeric entry is rejected. Both close buttons set Tag to Nothing and dispose the
''' form without saving. Dragging lblTesto moves the form, and MoveForm and MoveForm_MousePosition
''' carry the drag state between the mouse events.
''' </summary>
Public Class frmInputMultiBox
    Public Testo As String
    Public valore As String
    Public valore_new As String
    Public Tipo As Integer
    Public Lunghezza As Integer
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click

        valore_new = ""
        If txtInput.Text <> "" Then
            ' The added semicolon makes Split always end with an empty element, which the loop
            ' skips. For example, "1" & vbCrLf & "2" becomes "1;2;", which splits to {"1","2",""}.
            valore = Replace(txtInput.Text, vbCrLf, ";") & ";"
            Dim valori() As String = Split(valore, ";")
            For indice001 = 0 To valori.Length - 2 Step 1
                If valori(indice001) <> "" Then
                    ' The first non-numeric entry shows msg002 and returns with the form still
                    ' open.
                    If IsNumeric(valori(indice001)) = False And Tipo = 10 Then
                        Dim NewClass As New frmMessageBox("Display", messageIcon.Critical, msg002)
                        NewClass.ShowDialog()
                        Me.Refresh()
                        Exit Sub
                    End If
                    valore_new &= valori(indice001) & ";"
                End If
            Next
            If valore_new Is Nothing Then
                valore = valori(0) & ";"
            Else
                valore = valore_new
            End If
            ' Disposing ends the dialog with valore holding the rebuilt list.
            Me.Dispose()
        End If
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        ' Cancelling leaves valore as it was loaded.
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Public Sub ImpostaLingua()

        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("salva", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)

            lblInput.Text = msg001

            lblTesto.Text = CercaTraduzione("input", s_Lingua)

        End If

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ImpostaLingua()  ' imposta il MULTYLANG            
        ImpostaFont(Me)
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmInputBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim valori() As String = Split(valore, ";")
        ' Stopping at Length - 2 keeps the empty element after the final semicolon from adding a
        ' blank line.
        For indice001 = 0 To valori.Length - 2 Step 1
            txtInput.Text &= valori(indice001) & vbCrLf
        Next
    End Sub


    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown

        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If

    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        ' e.Location is relative to lblTesto, which moves with the form. Adding its offset from
        ' the grab point keeps that point under the cursor.
        If MoveForm Then Me.Location = Me.Location + (e.Location - CType(MoveForm_MousePosition, Size))

    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmInputMultiBox_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Draws a gray one-pixel frame around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
End Class
