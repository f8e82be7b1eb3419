Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.ComponentModel
Public Class frmAggiornaAppl
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Dim newVersion As String
    ''' <summary>
    ''' One client serves the version check, the readme and the archive download, and its WithEvents
    ''' handlers drive the download steps.
    ''' </summary>
    Private WithEvents WC As New Net.WebClient
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point


    Private Sub frmAggiornaAppl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim html As String = WC.DownloadString("http://updates.example/update_prod/readme.txt")
        SendMessage(ProgressBar1.Handle, 1040, 2, 0)
        lblInfoTesta.Text = msg037
        rtbInfocorpo.AppendText(html)
        lblInfoPiede.Text = msg038
    End Sub
    Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
        WC.Proxy = myProxy

        newVersion = WC.DownloadString("http://updates.example/update_prod/update.dat")

        Dim parts() As String = Split(newVersion, ".")
        Dim newver As String = parts(0).PadLeft(3, "0") & parts(1).PadLeft(3, "0") & parts(2).PadLeft(3, "0") & parts(3).PadLeft(3, "0")
        Dim currver As String = My.Application.Info.Version.Major.ToString.PadLeft(3, "0") & My.Application.Info.Version.Minor.ToString.PadLeft(3, "0") & My.Application.Info.Version.Build.ToString.PadLeft(3, "0") & My.Application.Info.Version.Revision.ToString.PadLeft(3, "0")

        If CLng(newver) > CLng(currver) Then
            Me.Tag = "ON"
        Else
            Me.Tag = "OFF"
        End If
    End Sub

    Private Sub btSalva_Click(sender As System.Object, e As System.EventArgs) Handles btSalva.Click
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Any earlier copy of the archive is removed before the new download writes to the
            ' same temp path.
            System.IO.File.Delete(System.IO.Path.GetTempPath() + "/update.zip")
            ' The call returns at once, and the rest of the update continues in
            ' WC_DownloadFileCompleted.
            WC.DownloadFileAsync(New System.Uri("http://updates.example/update_prod/update.zip"), System.IO.Path.GetTempPath() + "/update.zip")

        Catch ex As Exception
            Dim msg As New frmMessageBox("Display", messageIcon.Critical, msg039)
            msg.ShowDialog()
            Me.Refresh()

            Me.Close()
            Me.Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub WC_DownloadFileCompleted(ByVal sender As System.Object, ByVal e As AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        ' The client is disposed here because the download is its last use.
        WC.Dispose()
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Me.Cursor = Cursors.Default
            Dim msg As New frmMessageBox("Display", messageIcon.Critical, msg039)
            msg.ShowDialog()
            msg.Dispose()
            Exit Sub
        End If
        ' The folder is deleted and recreated so that extraction starts empty and no files are
        ' left over from an earlier run.
        If Directory.Exists(Path.GetTempPath & "eSettings+") Then
            Directory.Delete(Path.GetTempPath & "eSettings+", True)
        End If

        Directory.CreateDirectory(Path.GetTempPath & "eSettings+")

        Dim _archivePath As String = Path.GetTempPath & "eSettings+"

        Try
            ' 7z.dll is loaded from the application's base directory, and that path must be set
            ' before the extractor is created.
            SevenZip.SevenZipExtractor.SetLibraryPath(AppDomain.CurrentDomain.BaseDirectory & "7z.dll")
            Dim ext As New SevenZip.SevenZipExtractor(Path.GetTempPath & "update.zip")
            ' Extraction runs in the background, and the launch step happens only in
            ' ext_ExtractionFinished.
            AddHandler ext.ExtractionFinished, AddressOf ext_ExtractionFinished
            ext.BeginExtractArchive(_archivePath)
        Catch ex As Exception
            MessageBox.Show(String.Format("There's been a problem extracting that zip file.  {0}", ex.Message), "Error Extracting", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Sub ext_ExtractionFinished()
        Cursor = Cursors.Default
        ' AutoUpdate.exe receives the application's folder as its argument, and End then
        ' terminates this process so the new program runs without it.
        Process.Start(Path.GetTempPath & "eSettings+\AutoUpdate.exe", Application.StartupPath)
        End
    End Sub

    Private Sub WC_DownloadProgressChanged(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WC.DownloadProgressChanged
        Me.ProgressBar1.Value = e.ProgressPercentage
    End Sub


    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        Me.Dispose()
    End Sub
    Public Sub ImpostaLingua()
        ' Button and label texts are translated only when a language is set; otherwise, the
        ' designer texts stay in place.
        If s_Lingua <> "" Then
            btSalva.Text = CercaTraduzione("SI", s_Lingua)
            btChiudi.Text = CercaTraduzione("NO", s_Lingua)
            lblTesto.Text = CercaTraduzione("upgradeProgram", s_Lingua)

        End If
    End Sub


    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown


        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The grab point is stored in lblTesto coordinates and serves as the drag anchor.
            MoveForm_MousePosition = e.Location
        End If


    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' The form shifts by the cursor's offset from the grab point. For example, if the grab
            ' is at (10,5) and the mouse is at (15,8), the form moves by (5,3), and the label
            ' moves with it, keeping the grab point under the cursor.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub frmAggiornaAppl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A gray one-pixel border is drawn around the client area.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
    Private Sub ProgressBar1_Click(sender As System.Object, e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

    Private Sub rtbInfocorpo_TextChanged(sender As System.Object, e As System.EventArgs) Handles rtbInfocorpo.TextChanged

    End Sub


End Class
