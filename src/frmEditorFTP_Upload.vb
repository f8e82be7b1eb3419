' Uploads the items selected in an ObjectListView to an FTP server through WinInet on a
' BackgroundWorker, while a one-second timer drives the progress display. DoWork first flattens
' the selection into tb_file_update: files are added directly, and folders are walked recursively,
' with each folder entry added before its contents. It then replays that list in order, creating
' each remote folder and streaming each file through FTPUploadFile in BUFFERSIZE chunks. The
' worker and the UI share info_upload_Progress, and lockProgress guards the byte counters that
' ProgressChanged reads and resets on each tick.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports SevenZip
Imports System.IO

Public Class frmEditorFTP_Upload
    ''' <summary>
    ''' Size of every chunk read from disk and written to the FTP handle.
    ''' </summary>
    Const BUFFERSIZE As Integer = 8192
    ''' <summary>
    ''' Access and transfer-mode flags passed to FtpOpenFile, so every file is opened for writing in
    ''' binary mode.
    ''' </summary>
    Const GENERIC_WRITE As Integer = &H40000000                  'Write access
    Const FTP_TRANSFER_TYPE_BINARY = &H2
    ''' <summary>
    ''' Must be set before Load. Each selected object is read late-bound through TipoFile, PathFile
    ''' and NomeFile.
    ''' </summary>
    Public tbdati As BrightIdeasSoftware.ObjectListView
    ''' <summary>
    ''' path_local is stripped from folder paths to build remote relative paths, and in single-copy
    ''' mode it replaces each file's own folder.
    ''' </summary>
    Public path_remote, path_local As String
    Public copia_singola As Boolean
    ''' <summary>
    ''' Supplies the open connection handle hConnect and the GetECode error text, so it must already
    ''' be connected when the upload starts.
    ''' </summary>
    Public WithEvents clientUpload As New FTP_WinInet()

    Public rec_progress As New info_progress
    Dim countfile As Integer = 0
    Dim Totcountfile As Integer = 0
    ''' <summary>
    ''' Set once, just before the transfer phase, so the elapsed time covers the whole upload rather
    ''' than each file.
    ''' </summary>
    Dim startTimeDownload As DateTime

    Private Sub frmEditorFTP_Upload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The worker is started only when there is a selection; otherwise nothing runs.
        If Not tbdati.SelectedObjects Is Nothing Then
            ' Each tick calls ReportProgress. The speed label depends on this one-second cadence.
            Timer1.Interval = 1000
            Timer1.Start()
            ' The worker later stops Timer1 directly from its own thread.
            Control.CheckForIllegalCrossThreadCalls = False
            bwUpload.RunWorkerAsync(tbdati.SelectedObjects)
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Ordered work list. Folder entries always precede their files and subfolders, so remote
    ''' directories exist before uploads into them.
    ''' </summary>
    Dim tb_file_update As New List(Of file_trasf_Ftp)
    Dim info_upload_Progress As New trasf_Ftp_progress
    ''' <summary>
    ''' Guards infoProgByteSecondo and infoByteTrasferiti, which the worker increments and
    ''' ProgressChanged reads and resets.
    ''' </summary>
    Private ReadOnly lockProgress As New Object
    Private Sub bwUpload_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUpload.DoWork
        Dim data As DateTime = DateTime.Now
        tb_file_update.Clear()
        'mostra messaggio di attesa prima della creazione del file completata
        info_upload_Progress.tipo = 1
        ' tipo 1 with a waiting message is shown while the list is being built. ReportProgress(0)
        ' displays it at once.
        info_upload_Progress.infoEstrazione = msg056
        bwUpload.ReportProgress(0)

        'ricava lista file listaFile e cartelle
        For Each rec_file As Object In e.Argument

            If bwUpload.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            'file
            If rec_file.TipoFile = 3 Then
                ' In single-copy mode every file is taken from path_local, and the selected
                ' object's PathFile is overwritten.
                If copia_singola Then
                    rec_file.PathFile = path_local
                End If
                Dim file As New IO.FileInfo(rec_file.PathFile + "\" + rec_file.nomefile)
                Dim file_update As New file_trasf_Ftp
                file_update = New file_trasf_Ftp
                file_update.tipo = 3
                file_update.nomefile = rec_file.NomeFile
                file_update.pathLocal = rec_file.PathFile + "\" + rec_file.NomeFile
                ' Only the remote name passes through UnescapeDataString; the local path uses
                ' NomeFile as given.
                file_update.pathremote = path_remote + "/" + UnescapeDataString(rec_file.nomefile)
                file_update.size = file.Length
                tb_file_update.Add(file_update)
            End If

            'cartella
            If rec_file.TipoFile = 1 Then
                ' Joined without a backslash, unlike the file case above, so a folder's PathFile
                ' must already end in one.
                WinRecursiveDirectory_ciclo(rec_file.PathFile + rec_file.NomeFile, e)
                If e.Cancel Then
                    Exit Sub
                End If
            End If
        Next
        ' Total bytes of the whole upload, used for the remaining-time estimate. Folder entries
        ' add 0.
        info_upload_Progress.infoGlobalbyte = (From tbapp In tb_file_update Select tbapp.size).Sum

        ' Only files are counted, so the file progress bar ignores folders.
        info_upload_Progress.infoTotFile = (From tbapp In tb_file_update Where tbapp.tipo = 3).Count

        startTimeDownload = DateTime.Now
        For Each infotrasf As file_trasf_Ftp In tb_file_update
            'cartelle
            If infotrasf.tipo = 1 Then
                ' List order guarantees this folder is created before any file inside it is
                ' uploaded.
                clientUpload.FtpDirectoryCreate(infotrasf.pathremote)
                info_upload_Progress.tipo = 0
                info_upload_Progress.infoEstrazione = ""
                info_upload_Progress.infoFileDestinazione = infotrasf.pathremote
                info_upload_Progress.infoFileOrigine = ""
                info_upload_Progress.infoProgByte = 0
                If bwUpload.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            'file
            If infotrasf.tipo = 3 Then
                info_upload_Progress.tipo = 0
                info_upload_Progress.infoEstrazione = ""
                info_upload_Progress.infoFileDestinazione = infotrasf.pathremote
                info_upload_Progress.infoFileOrigine = infotrasf.pathLocal
                info_upload_Progress.infoProgByte = 0
                ' Incremented before the transfer, so the counter shows the file currently in
                ' progress.
                info_upload_Progress.infoProgFile += 1
                Dim result As String = FTPUploadFile(infotrasf.pathLocal, infotrasf.pathremote, infotrasf.size, e)
                ' A non-empty result is the error text for a failed open or transfer, and it stops
                ' the whole upload.
                If Not result = "" Then
                    ' The dialog runs on the UI thread, and the worker waits until it is closed.
                    Me.Invoke(New MethodInvoker(Sub()
                                                    Dim frm As New frmMessageBox("display", messageIcon.info, result)
                                                    frm.ShowDialog(Me)
                                                    frm.Dispose()
                                                End Sub))
                    e.Cancel = True
                    Exit For
                End If
                If bwUpload.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Next

        ' Reached only after a normal finish or an upload error. Cancellation exits earlier, and
        ' completion disposes the form either way.
        Timer1.Stop()
    End Sub
    ''' <summary>
    ''' Adds a folder entry, then its files, then recurses into subfolders. This depth-first order
    ''' keeps parents ahead of children.
    ''' </summary>
    Sub WinRecursiveDirectory_ciclo(ByVal Dir As String, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If e.Cancel Then Exit Sub
        ' Example: path_remote "/www", path_local "C:\site\", Dir "C:\site\img" gives "/www/" +
        ' "img", so "/www/img".
        Dim pathfolder = UnescapeDataString(Replace(path_remote + "/" + Dir.Replace(path_local, ""), "\", "/"))
        Dim file_update As New file_trasf_Ftp
        file_update.tipo = 1
        file_update.nomefile = Dir
        file_update.pathLocal = Dir
        file_update.pathremote = pathfolder
        file_update.size = 0
        tb_file_update.Add(file_update)

        Try
            'carica file
            For Each fl As String In System.IO.Directory.GetFiles(Dir)
                Dim file As New IO.FileInfo(fl)
                file_update = New file_trasf_Ftp
                file_update.tipo = 3
                file_update.nomefile = fl
                file_update.pathLocal = fl
                file_update.pathremote = pathfolder + "/" + file.Name
                file_update.size = file.Length
                tb_file_update.Add(file_update)
            Next

            'carica cartelle
            For Each dr As String In System.IO.Directory.GetDirectories(Dir)
                WinRecursiveDirectory_ciclo(dr, e)
            Next
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub()
                                            Dim frm As New frmMessageBox("display", messageIcon.info, ex.Message)
                                            frm.ShowDialog(Me)
                                            frm.Dispose()
                                        End Sub))
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" on success or blank names, error text on failure, and Nothing on cancellation,
    ''' which the caller's = "" comparison treats as empty.
    ''' </summary>
    Function FTPUploadFile(ByVal sLocal As String, ByVal sRemote As String, ByVal size As Long, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim lastbyte, TotBytes As Int64
        lastbyte = 0
        TotBytes = 0
        Dim hFile As Integer = 0
        Dim DATA(BUFFERSIZE - 1) As Byte
        Dim i As Integer
        Dim res As Integer
        'Create connection handle

        TotBytes = 0
        sLocal = Trim(sLocal)
        sRemote = Trim(sRemote)
        'check file names are not empty
        If sLocal <> "" And sRemote <> "" Then

            'Open FTP file connection
            hFile = FtpOpenFile(clientUpload.hConnect, sRemote, GENERIC_WRITE, FTP_TRANSFER_TYPE_BINARY, 0)
            ' A zero handle means the open failed; the text comes from the last Win32 error.
            If hFile = 0 Then
                Dim sRes As String = clientUpload.GetECode(Err.LastDllError)
                InternetCloseHandle(hFile)
                Return sRes
            Else
                'file size
                Try
                    ' FileShare.None keeps other processes from opening the file while it is sent.
                    Using fileStream As FileStream = File.Open(sLocal, FileMode.Open, FileAccess.Read, FileShare.None)
                        Dim fileBytes(BUFFERSIZE - 1) As Byte
                        ' Per-file total for the second progress bar.
                        info_upload_Progress.infoTotByte = size

                        Do
                            ' reading from the file 
                            If bwUpload.CancellationPending Then
                                InternetCloseHandle(hFile)
                                e.Cancel = True
                                fileStream.Flush()
                                fileStream.Close()
                                Exit Function
                            End If
                            fileStream.Read(fileBytes, 0, fileBytes.Length)
                            ' TotBytes counts whole buffers, so on the last chunk it overshoots
                            ' the file length by the unread part.
                            TotBytes += BUFFERSIZE
                            info_upload_Progress.infoProgByte = If(TotBytes > fileStream.Length, fileStream.Length, TotBytes)
                            SyncLock lockProgress
                                ' Only the bytes actually in the last chunk are added. Example:
                                ' for 20000 bytes, the third pass has TotBytes 24576 and adds 8192
                                ' - 4576 = 3616.
                                info_upload_Progress.infoProgByteSecondo += If(TotBytes > fileStream.Length, BUFFERSIZE - (TotBytes - fileStream.Length), BUFFERSIZE)
                                info_upload_Progress.infoByteTrasferiti += If(TotBytes > fileStream.Length, BUFFERSIZE - (TotBytes - fileStream.Length), BUFFERSIZE)
                            End SyncLock
                            info_upload_Progress.infoTempoTrascorso = Math.Abs(startTimeDownload.Subtract(DateTime.Now).TotalSeconds)

                            ' Same length rule as above. An empty file sends 0 bytes once, since
                            ' TotBytes is 8192 and length is 0, and the loop then ends.
                            res = InternetWriteFile(hFile, fileBytes(0), If(TotBytes - fileStream.Length >= 0, BUFFERSIZE - (TotBytes - fileStream.Length), BUFFERSIZE), lastbyte)
                            If res = 0 Then
                                Dim sErr As String = clientUpload.GetECode(Err.LastDllError)
                                InternetCloseHandle(hFile)
                                Return sErr
                            End If
                        Loop While TotBytes < fileStream.Length


                        ' The handle is zeroed after closing, so the close at the end of the
                        ' function receives 0.
                        InternetCloseHandle(hFile)
                        hFile = 0
                        If bwUpload.CancellationPending Then
                            e.Cancel = True
                            Exit Function
                        End If
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                Catch ex As Exception
                    InternetCloseHandle(hFile)
                    Return ex.Message
                End Try
            End If
        End If
        ' Reached on the blank-name path, where hFile is still 0.
        InternetCloseHandle(hFile)

        Return ""
    End Function


    Private Sub bwUpload_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwUpload.ProgressChanged
        ' An Integer used as a Boolean: zero skips the division. Example: 3 of 10 files gives 30.
        If info_upload_Progress.infoTotFile Then
            pb1.Value = (info_upload_Progress.infoProgFile * 100) / info_upload_Progress.infoTotFile
        Else
            pb1.Value = 0
        End If
        If info_upload_Progress.infoTotByte Then
            pb2.Value = (info_upload_Progress.infoProgByte * 100) / info_upload_Progress.infoTotByte
        Else
            pb2.Value = 0
        End If
        lblinfoEstraz.Text = info_upload_Progress.infoEstrazione
        ' The spinner is shown only while the waiting message is set, that is, during list
        ' building.
        pbinfoEstraz.Visible = info_upload_Progress.infoEstrazione <> ""
        lblFileDestinazione.Text = info_upload_Progress.infoFileDestinazione
        lblFileOrigine.Text = info_upload_Progress.infoFileOrigine
        SyncLock lockProgress
        ' The counter is reset on every tick, so its value is bytes moved in roughly the last
        ' second.
        lblVelocita.Text = GetFileSize(info_upload_Progress.infoProgByteSecondo) + "/s"
        lblByteTrasferiti.Text = GetFileSize(info_upload_Progress.infoByteTrasferiti)
        lblTempoTrascorso.Text = TimeSpan.FromSeconds(info_upload_Progress.infoTempoTrascorso).ToString("hh\:mm\:ss")
        lblNumfile.Text = "upload " + info_upload_Progress.infoProgFile.ToString + " file di " + info_upload_Progress.infoTotFile.ToString
        ' Remaining seconds = bytes left at the previous tick / (bytes in the last tick + 1). The
        ' +1 avoids dividing by zero. Example: (10,000,000 - 2,000,000) / 500,001 ≈ 16 s.
        lblTempoRimanente.Text = TimeSpan.FromSeconds((info_upload_Progress.infoGlobalbyte - info_upload_Progress.infoByteTrasferitiPrec) / (info_upload_Progress.infoByteTrasferiti - info_upload_Progress.infoByteTrasferitiPrec + 1)).ToString("hh\:mm\:ss")
        info_upload_Progress.infoProgByteSecondo = 0
        ' Stores the baseline that the next tick's estimate subtracts.
        info_upload_Progress.infoByteTrasferitiPrec = info_upload_Progress.infoByteTrasferiti
        End SyncLock
        Application.DoEvents()
    End Sub

    Private Sub bwUpload_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpload.RunWorkerCompleted
        ' Runs after success, cancellation or error alike, closing the form.
        MyBase.Dispose()
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        ' Only requests cancellation. The worker notices it at its next check, between list items
        ' or between chunks.
        bwUpload.CancelAsync()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        bwUpload.ReportProgress(0)
    End Sub
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it writes to controls that must already exist.
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub
    Sub ImpostaLingua()
        btChiudi.Text = CercaTraduzione("annulla", s_Lingua)
        lblDestinazione.Text = CercaTraduzione("destinazione", s_Lingua)
        lblFile.Text = CercaTraduzione("file", s_Lingua)
        lblTempoR.Text = CercaTraduzione("temporimanente", s_Lingua)
        lblTempoT.Text = CercaTraduzione("tempotrascorso", s_Lingua)
        lblByteT.Text = CercaTraduzione("bytetrasferiti", s_Lingua)
        lblVeloc.Text = CercaTraduzione("velocita", s_Lingua)
        lblTesto.Text = CercaTraduzione("ftpupload", s_Lingua)
    End Sub
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    ''' <summary>
    ''' Dragging the title label moves the form. MouseDown stores the grab point and MouseMove
    ''' shifts the form by the offset from it.
    ''' </summary>
    Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmEditorFTP_Upload_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray border around the client area.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
End Class
