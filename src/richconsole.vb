''' <summary>
''' Turns a rich text box into a console where InputStart marks where typing begins; Write moves it
''' to the end, edits before it are refused, and Enter raises InputChanged before InputStart moves
''' past the submitted line.
''' </summary>
Public Class RichConsole
    Inherits RichTextBox
    Private InputStart As Integer

    Public Event InputChanged As EventHandler

    Public ReadOnly Property Input As String
        Get
            ' For example, after "> " is written and "ls" is typed and Enter pressed, Input
            ' returns "ls" without the line feed.
            Return Text.Substring(InputStart).Replace(vbLf, "")
        End Get
    End Property

    Public Overloads Sub Write(ByVal txt As String)
        Me.AppendText(txt)
        InputStart = Me.SelectionStart
    End Sub

    Public Overloads Sub WriteLine(ByVal txt As String)
        Write(txt & vbLf)
    End Sub

    Protected Overloads Overrides Function ProcessCmdKey(ByRef m As Message, ByVal keyData As Keys) As Boolean
        If (keyData = Keys.Back AndAlso Me.SelectionStart <= InputStart) OrElse (keyData = Keys.Left AndAlso InputStart = Me.SelectionStart) Then Return True
        If keyData = Keys.Delete AndAlso Me.SelectionStart < InputStart Then Return True
        If keyData = Keys.Up OrElse keyData = Keys.Down Then Return True

        If keyData = Keys.Enter Then
            Me.AppendText(vbLf)
            RaiseEvent InputChanged(Me, EventArgs.Empty)
            InputStart = Me.SelectionStart
            Return True
        End If

        Return MyBase.ProcessCmdKey(m, keyData)
    End Function

    Protected Overloads Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Win32 messages 512 to 521 are mouse messages; dropping them keeps clicks from moving the
        ' caret into earlier output.
        If m.Msg < 512 OrElse m.Msg > 521 Then
            MyBase.WndProc(m)
        End If
    End Sub
End Class
