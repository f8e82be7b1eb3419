''' <summary>
''' Aiuto > Info: the program's name and version, with a close button.
''' </summary>
Public Class frmInfo

    Public Sub New()

        InitializeComponent()
        lblTesto.Text = CercaTraduzione("infoprogramma", s_Lingua)
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        lblInfo.Text = My.Application.Info.ProductName & vbLf & "ver: " & My.Application.Info.Version.ToString
        ImpostaFont(Me)

    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click, bt_close.Click
        Me.Dispose()
    End Sub

End Class
