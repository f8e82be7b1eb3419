' Downloads the entries selected in an ObjectListView from an FTP server into a local folder,
' while the form shows progress. On load a BackgroundWorker first expands the selection into a
' flat list, recursing into directories through clientDownload. It then walks that list, creating
' local directories and copying files chunk by chunk with WinInet calls in FTPDownloadFile. The
' worker writes counters into info_download_Progress, and a one-second timer calls ReportProgress
' so that ProgressChanged refreshes the bars and labels on the UI thread. A cancel, an error or
' the end of the list finishes the worker, and RunWorkerCompleted then disposes the form.
Imports System.IO


Public Class frmEditorFTP_Download

    ''' <summary>
    ''' Size of each InternetReadFile chunk, and so the largest step between cancellation checks.
    ''' </summary>
    Private Const BUFFERSIZE As Integer = 8192
    Private Const GENERIC_READ As Integer = &H80000000
    ''' <summary>
    ''' Binary mode passed to FtpOpenFile, so bytes are copied unchanged.
    ''' </summary>
    Private Const FTP_TRANSFER_TYPE_BINARY = &H2

    ''' <summary>
    ''' Must be set before the form loads, because Load reads its SelectedObjects.
    ''' </summary>
    Public tbdati As BrightIdeasSoftware.ObjectListView
    Public path_remote As String
    ''' <summary>
    ''' Local target folder; each top-level entry's local path is built under it.
    ''' </summary>
    Public path_local As String

#Region "Variabili"
    ''' <summary>
    ''' Supplies the open connection handle (hConnect), the error text for WinInet failures and the
    ''' recursive directory listing.
    ''' </summary>
    Public WithEvents clientDownload As New FTP_WinInet
    Public rec_progress As New info_progress
    Dim countfile As Integer = 0
    Dim Totcountfile As Integer = 0
    Dim startTimeDownload As DateTime
    ''' <summary>
    ''' Flat transfer list: a selected directory is added before its listed contents, so its local
    ''' folder exists before its files are written.
    ''' </summary>
    Dim tb_file_download As New List(Of file_trasf_Ftp)
    ''' <summary>
    ''' Progress record shared by the worker, which writes it, and ProgressChanged, which reads it.
    ''' </summary>
    Dim info_download_Progress As New trasf_Ftp_progress
    ''' <summary>
    ''' Guards the per-second and total byte counters, which the worker adds to and the UI thread
    ''' reads and resets.
    ''' </summary>
    Dim lockProgress As New Object
#End Region




    Private Sub frmEditorFTP_Download_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With no selection, neither the timer nor the worker starts, so RunWorkerCompleted never
        ' disposes the form.
        If tbdati.SelectedObjects IsNot Nothing Then
            Timer1.Interval = 1000
            Timer1.Start()
            ' This is a shared Control property, so it affects every control, not just this form;
            ' the worker later calls Timer1.Stop directly.
            CheckForIllegalCrossThreadCalls = False
            bwDownload.RunWorkerAsync(tbdati.SelectedObjects)
        End If


    End Sub
    Private Sub bwDownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwDownload.DoWork
        Dim startTime As DateTime
        Dim mytbfile As file_trasf_Ftp
        startTime = DateTime.Now

        tb_file_download.Clear()
        mytbfile = New file_trasf_Ftp

        ' This first report shows the listing message, and ProgressChanged shows pbinfoEstraz
        ' while infoEstrazione is non-empty.
        info_download_Progress.tipo = 1
        info_download_Progress.infoEstrazione = msg056
        bwDownload.ReportProgress(0)

        'MIO file
        'legge directory
        For Each el In e.Argument
            If bwDownload.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

            mytbfile = New file_trasf_Ftp
            mytbfile.tipo = el.TipoFile
            mytbfile.nomefile = el.NomeFile
            ' Remote paths are joined with "/" and local paths with "\"; only the local file name
            ' goes through EscapeDataString.
            mytbfile.pathremote = el.PathFile + "/" + el.NomeFile

            mytbfile.pathLocal = path_local & "\" & EscapeDataString(el.nomefile)

            mytbfile.size = el.sizefile
            tb_file_download.Add(mytbfile)


            ' Type 1 entries are directories and are expanded recursively; the selected entry
            ' itself was already added above.
            If el.TipoFile = 1 Then
                clientDownload.ftpDirectoryListRecurs(path_local, path_remote, el.PathFile + "/" + el.NomeFile, tb_file_download)
                If e.Cancel = True Then Exit Sub
            End If
        Next

        ' The byte total sums every entry's size, while the file count below includes only type 3
        ' entries, which are the ones downloaded.
        info_download_Progress.infoGlobalbyte = tb_file_download.Select(Function(tbapp) tbapp.size).Sum

        info_download_Progress.infoTotFile = tb_file_download.Where(Function(tbapp) tbapp.tipo = 3).Count

        ' Set after listing, so elapsed time and speed cover only the transfer.
        startTimeDownload = DateTime.Now


        Try
            For Each el In tb_file_download
                ' Directory entries are only created locally; nothing is downloaded for them.
                If el.tipo = 1 Then
                    'directory -> creo directory local
                    System.IO.Directory.CreateDirectory(el.pathLocal)

                    info_download_Progress.tipo = 0
                    info_download_Progress.infoEstrazione = ""
                    info_download_Progress.infoFileDestinazione = el.pathremote
                    info_download_Progress.infoFileOrigine = ""
                    info_download_Progress.infoProgByte = 0

                    If bwDownload.CancellationPending = True Then

                        e.Cancel = True
                        Exit Sub
                    End If

                End If

                If el.tipo = 3 Then
                    'file

                    info_download_Progress.tipo = 0
                    info_download_Progress.infoEstrazione = ""
                    info_download_Progress.infoFileDestinazione = el.pathLocal
                    info_download_Progress.infoFileOrigine = el.pathremote
                    info_download_Progress.infoProgByte = 0
                    ' Incremented before the transfer, so the counter shows the file now in
                    ' progress, e.g. "3 of 12" while the third file downloads.
                    info_download_Progress.infoProgFile += 1

                    Dim rit As String = FTPDownloadFile(el.pathLocal, el.pathremote, el.size, e)

                    ' A non-empty result is an error text. It is shown modally on the UI thread
                    ' through Invoke, which blocks the worker until the box is closed, and then
                    ' the loop stops.
                    If rit <> "" Then
                        Me.Invoke(New MethodInvoker(Sub()
                                                        Dim mytb As New frmMessageBox("display", messageIcon.info, rit)
                                                        mytb.ShowDialog(Me)
                                                        mytb.Dispose()
                                                    End Sub))

                        e.Cancel = True
                        Exit For
                    Else
                        'gestione se interrotto il download
                        If bwDownload.CancellationPending = True Then

                            e.Cancel = True
                            Exit Sub
                        End If
                    End If

                End If
            Next

            ' Reached after a normal finish or an Exit For; the Exit Sub paths return without
            ' stopping the timer.
            Timer1.Stop()

        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub()
                                            Dim mytb As New frmMessageBox("display", messageIcon.info, ex.Message)
                                            mytb.ShowDialog(Me)
                                            mytb.Dispose()
                                        End Sub))
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" on success or an error message on failure. On cancel it returns Nothing, which
    ''' VB's &lt;&gt; treats as equal to "", so the caller takes its cancellation branch instead of
    ''' showing a message.
    ''' </summary>
    Function FTPDownloadFile(ByVal slocal As String, ByVal sremote As String, ByVal size As Long, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim DataBuffer(0 To BUFFERSIZE - 1) As Byte
        Dim total As Integer
        Dim datarecieved As Long ' Filesize Loaded
        ' Local ---------------------------------------------------------
        Dim hRemoteFile As Integer 'remote Filehandle

        slocal = slocal
        sremote = sremote

        Dim infoLocale As FileInfo = New FileInfo(slocal)

        'apre connessione file remoto (modal get)
        hRemoteFile = FtpOpenFile(clientDownload.hConnect, sremote, GENERIC_READ, FTP_TRANSFER_TYPE_BINARY, 0)


        ' A zero handle means FtpOpenFile failed; the message comes from the last Win32 error,
        ' read right after the call.
        If hRemoteFile = 0 Then
            Dim myerr As String = clientDownload.GetECode(Microsoft.VisualBasic.Err.LastDllError)
            InternetCloseHandle(hRemoteFile)
            e.Cancel = True
            Return myerr
        End If

        'apro stream locale
        Try
            ' FileMode.Create truncates any existing file, and a cancelled download leaves the
            ' partly written file on disk.
            Using outStream As FileStream = File.Open _
                         (slocal, FileMode.Create, FileAccess.Write, FileShare.None)

                Do
                    If bwDownload.CancellationPending = True Then

                        e.Cancel = True
                        InternetCloseHandle(hRemoteFile)

                        outStream.Flush()
                        outStream.Close()
                        Exit Function
                    End If

                    ' InternetReadFile returns 0 on failure; on success, total holds the bytes
                    ' read, which is 0 at end of file and ends the loop.
                    If InternetReadFile(hRemoteFile, DataBuffer(0), BUFFERSIZE, total) = 0 Then


                        Dim myerr As String = clientDownload.GetECode(Microsoft.VisualBasic.Err.LastDllError)
                        InternetCloseHandle(hRemoteFile)
                        e.Cancel = True
                        Return myerr

                    End If
                    ' The write length is the byte count returned by the read. A zero-size file
                    ' still does one read and writes 0 bytes, because Loop Until is tested after
                    ' the body.
                    outStream.Write(DataBuffer, 0, total)
                    Application.DoEvents()

                    ' The byte bar tracks only the current file, so it restarts for each file.
                    info_download_Progress.infoTotByte = size
                    ' This grows by the bytes actually read. The next line caps it at the listed
                    ' size for the progress bar.
                    datarecieved = datarecieved + total
                    info_download_Progress.infoProgByte = If(datarecieved > size, size, datarecieved)



                    ' Each pass adds only the bytes actually read.
                    SyncLock lockProgress
                        info_download_Progress.infoProgByteSecondo += total
                        info_download_Progress.infoByteTrasferiti += total
                    End SyncLock
                    ' Start minus now is negative, so Abs turns it into elapsed seconds, e.g.
                    ' start 10:00:00 and now 10:00:05 gives 5.
                    info_download_Progress.infoTempoTrascorso = Math.Abs(startTimeDownload.Subtract(Date.Now).TotalSeconds)
                Loop Until total = 0


                InternetCloseHandle(hRemoteFile)
                hRemoteFile = 0

                ' This catches a cancel that arrives after the last chunk, before the file is
                ' flushed.
                If bwDownload.CancellationPending = True Then

                    e.Cancel = True
                    Exit Function
                End If
                outStream.Flush()
                outStream.Close()

            End Using

        Catch ex As Exception

            ' Any I/O exception becomes the returned message, which the caller shows before it
            ' stops.
            InternetCloseHandle(hRemoteFile)
            Return ex.Message
        End Try
        InternetCloseHandle(hRemoteFile)
        Return ""

    End Function

    Private Sub bwDownload_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bwDownload.ProgressChanged


        If info_download_Progress.infoTotFile <> 0 Then
            ' Percentage of files, e.g. 3 of 12 gives 25.
            pb1.Value = (info_download_Progress.infoProgFile * 100) / info_download_Progress.infoTotFile
        Else
            pb1.Value = 0
        End If

        If info_download_Progress.infoTotByte <> 0 Then
            ' infoProgByte is capped at the file size, so this stays within 0 to 100, e.g. 4096 of
            ' 16384 gives 25.
            pb2.Value = (info_download_Progress.infoProgByte * 100) / info_download_Progress.infoTotByte
        Else
            pb2.Value = 0
        End If


        lblinfoEstraz.Text = info_download_Progress.infoEstrazione
        pbinfoEstraz.Visible = info_download_Progress.infoEstrazione <> ""
        lblFileDestinazione.Text = info_download_Progress.infoFileDestinazione
        lblFileOrigine.Text = info_download_Progress.infoFileOrigine

        ' The counters are read and reset under one lock, so bytes added by the worker between the
        ' read and the reset are not lost.
        SyncLock lockProgress
        ' Bytes added since the last tick; it reads as a per-second rate because the timer fires
        ' every 1000 ms.
        lblVelocita.Text = GetFileSize(info_download_Progress.infoProgByteSecondo) & "/s"
        lblByteTrasferiti.Text = GetFileSize(info_download_Progress.infoByteTrasferiti)
        lblTempoTrascorso.Text = System.TimeSpan.FromSeconds(info_download_Progress.infoTempoTrascorso).ToString("hh\:mm\:ss")
        lblNumfile.Text = "upload " & info_download_Progress.infoProgFile.ToString & " file di " & info_download_Progress.infoTotFile.ToString
        ' Bytes left counted from the previous tick, divided by this tick's bytes plus one; the +1
        ' avoids division by zero on a stalled tick. Example: 1,000,000 total, 200,000 previous
        ' and 100,000 this tick gives about 8 seconds.
        lblTempoRimanente.Text = System.TimeSpan.FromSeconds((info_download_Progress.infoGlobalbyte - info_download_Progress.infoByteTrasferitiPrec) / ((info_download_Progress.infoByteTrasferiti - info_download_Progress.infoByteTrasferitiPrec) + 1)).ToString("hh\:mm\:ss")

        info_download_Progress.infoProgByteSecondo = 0
        info_download_Progress.infoByteTrasferitiPrec = info_download_Progress.infoByteTrasferiti
        End SyncLock

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs after success, cancel or error alike, so the form always closes once the worker ends.
    ''' </summary>
    Private Sub bwDownload_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwDownload.RunWorkerCompleted
        Me.Dispose()
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click

        ' Only requests a stop; the worker checks between list entries and between chunks, and the
        ' form closes through RunWorkerCompleted.
        Me.bwDownload.CancelAsync()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is the only source of UI refreshes during the transfer; the worker itself
        ' reports once, at the start.
        Me.bwDownload.ReportProgress(0)
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Label texts are looked up by key in s_Lingua before the fonts are applied.
        ImpostaLingua()
        'set font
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
        lblTesto.Text = CercaTraduzione("ftpdownload", s_Lingua)


    End Sub


    ''' <summary>
    ''' Dragging lblTesto with the left button moves the form; e.Location is in the label's
    ''' coordinates.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) _
   Handles lblTesto.MouseDown

        ' Make sure the left mouse button was pressed 
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Indicate that the form should be moved 
            MoveForm = True

            ' Change the mouse cursor to be the move cursor. 
            Me.Cursor = Cursors.NoMove2D

            ' Record the current location of the mouse, relative to 
            ' the form's location 
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public MoveForm_MousePosition As System.Drawing.Point
    Public MoveForm As Boolean


    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) _
       Handles lblTesto.MouseMove
        ' Make sure the form should be moved 
        If MoveForm = True Then
            ' Move the form by the distance the mouse moved since the button was pressed. 
            Me.Location += CType(e.Location - CType(MoveForm_MousePosition, Size), Size)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) _
       Handles lblTesto.MouseUp

        ' When the cursor is release the for should no longer be move 
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Set the move form to false 
            MoveForm = False

            ' Change the mouse cursor back to the default cursor. 
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmEditorFTP_Download_Paint(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel solid gray border around the client area on each repaint.
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

End Class
