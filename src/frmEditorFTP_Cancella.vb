' Deletes the files and folders selected in an ObjectListView from an FTP server on a background
' worker, showing the current file name and letting the user stop. Load passes the selection to
' bwCancella; DoWork deletes files directly and hands folders to FtpRecursiveDirectory_ciclo,
' which empties each folder before removing it. The worker writes the last deleted name into
' rec_progress, a one-second timer asks the worker to report progress, and ProgressChanged copies
' that name to a label. A failed delete or a cancel request sets e.Cancel and stops the work, and
' on completion the form disposes itself.
Imports System.ComponentModel

Public Class frmEditorFTP_Cancella
    Inherits System.Windows.Forms.Form
    '==============================================================
    Private Sub frmEditorFTP_Display_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no selection the worker never starts, so nothing closes the form automatically.
        If tbdati.SelectedObjects IsNot Nothing Then
            Timer1.Interval = 1000
            Timer1.Start()
            ' This is a shared setting that turns off the cross-thread check for every control,
            ' and it is set before the worker starts.
            Control.CheckForIllegalCrossThreadCalls = False
            ' The selected objects become e.Argument in DoWork.
            bwCancella.RunWorkerAsync(tbdati.SelectedObjects)
        End If
    End Sub
    '==============================================================
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        'uscita

        If bwCancella.IsBusy AndAlso bwCancella.WorkerSupportsCancellation Then

            'richiesta di cancellazione
            bwCancella.CancelAsync()

        End If
    End Sub
    '==============================================================
    Private Sub bwCancella_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwCancella.DoWork


        ' e.Argument is typed Object, so Count, TipoFile, PathFile and NomeFile are resolved at
        ' run time.
        Totcountfile = e.Argument.count

        For Each tbapp As Object In e.Argument

            ' Type 3 items are single files and type 1 items are folders; any other type is
            ' skipped.
            If tbapp.TipoFile = 3 Then
                If bwCancella.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' A false result stops the whole run at once, so later selected items are not
                ' touched.
                If clientDelete.FtpDeleteFile(tbapp.PathFile + "/" + tbapp.NomeFile) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
                countfile += 1
                rec_progress.info_fileOrigine = tbapp.NomeFile
            End If

            If tbapp.TipoFile = 1 Then
                'cartelle
                countfile += 1
                ' The folder's own full path is built the same way as a file path and passed down
                ' with the same event args.
                FtpRecursiveDirectory_ciclo(tbapp.PathFile + "/" + tbapp.NomeFile, e)
            End If
        Next
    End Sub
    '==============================================================
    Public Sub FtpRecursiveDirectory_ciclo(ByVal path As String, ByVal e As System.ComponentModel.DoWorkEventArgs)
        'file cartella prendo i file e le cartelle

        If bwCancella.CancellationPending Then
            ' Setting e.Cancel here also stops every enclosing level from removing its directory.
            e.Cancel = True
            Exit Sub
        End If

        ' A Nothing listing skips the folder entirely, including its own removal.
        Dim elencofile_app As List(Of directoryWIN_FTP) = clientDelete.FTPListDirectory(path)
        If elencofile_app IsNot Nothing Then

            'file
            For Each tbfile As directoryWIN_FTP In From tbapp As directoryWIN_FTP In elencofile_app Where tbapp.TipoFile = 3
                If bwCancella.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                If clientDelete.FtpDeleteFile(tbfile.PathFile + "/" + tbfile.NomeFile) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' This name is only shown at the next timer tick, so names set between ticks are
                ' never displayed.
                rec_progress.info_fileOrigine = tbfile.NomeFile
            Next

            'directory
            For Each tbdir As directoryWIN_FTP In From tbapp As directoryWIN_FTP In elencofile_app Where tbapp.TipoFile = 1
                ' Subfolders are emptied and removed before the parent, so the parent has no
                ' contents when its own removal runs.
                FtpRecursiveDirectory_ciclo(tbdir.PathFile + "/" + tbdir.NomeFile, e)
            Next

            'elimino cartella se ok
            If e.Cancel = False Then
                ' Because e.Cancel is shared across every level, after any failure no directory
                ' above or after it is removed, though later sibling folders are still visited and
                ' their files deleted.
                clientDelete.FtpDeleteDirectory(path)
            End If

        End If
    End Sub
    '==============================================================
    Private Sub bwCancella_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwCancella.ProgressChanged
        ' Before the first deletion the name is empty, so the label reads just "Delete ".
        lblFileOrigine.Text = "Delete " + rec_progress.info_fileOrigine
        Application.DoEvents()
    End Sub
    '==============================================================
    Private Sub bwCancella_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwCancella.RunWorkerCompleted
        ' The form is disposed whether the run finished, was cancelled or stopped on a failed
        ' delete.
        MyBase.Dispose()
    End Sub
    '==============================================================
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick raises ProgressChanged on the UI thread; the percentage is unused.
        bwCancella.ReportProgress(0)
    End Sub
    '==============================================================
    Public tbdati As BrightIdeasSoftware.ObjectListView
    Public WithEvents clientDelete As New FTP_WinInet
    ''' <summary>
    ''' Shared between the worker thread, which writes the name, and the UI thread, which reads it.
    ''' </summary>
    Public rec_progress As New info_progress
    Private countfile As Integer = 0
    Private recursive_error As Boolean = False
    Private Totcountfile As Integer = 0
    '---------cambio visualizzazione
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    '==============================================================
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because the labels and button it sets are created
        ' there.
        ImpostaLingua()
        'imposta font
        ImpostaFont(Me)
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    '==============================================================
    Public Sub ImpostaLingua()
        ' Captions come from a lookup by key in the current language s_Lingua.
        btChiudi.Text = CercaTraduzione("annulla", s_Lingua)
        lblfile.Text = CercaTraduzione("file", s_Lingua)
        lblTesto.Text = CercaTraduzione("ftpcancella", s_Lingua)
    End Sub

    '=============================================================

    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        ' Make the form move with the mouse.
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The press point is stored relative to lblTesto, which moves with the form.
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' The form moves by the mouse's offset from the press point: pressed at (10,5) and now
            ' at (15,8), the form shifts by (5,3), and the press point stays under the cursor.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub frmEditorFTP_Cancella_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray frame around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        MyBase.Dispose()
    End Sub
    '=============================================================
End Class

'=============================================================
Public Class info_progress
    ''' <summary>
    ''' Starts empty so the label shows a valid string before any file is deleted.
    ''' </summary>
    Private _info_fileOrigine As String = ""

    Public Property info_fileOrigine() As String
        Get
            Return _info_fileOrigine
        End Get
        Set(ByVal value As String)
            _info_fileOrigine = value
        End Set
    End Property

End Class
