''' <summary>
''' A dialog that searches a remote FTP folder tree for names matching a mask, without blocking the
''' form, and lets the user pick the folder of one match. Start copies the mask and path into
''' fields, clears the shared list tb_ris and starts both bwRicerca and a one-second timer. The
''' worker hands that list to clientRicerca.ftpRicercaRicorsiva to fill. Each timer tick raises
''' ProgressChanged, which shows the list as it stands. Stop sets the client's wbreak flag and
''' cancels the worker. Double-clicking a result leaves its parent folder in wPath and disposes the
''' form.
''' </summary>
Public Class frmEditorFTP_Ricerca
    Public WithEvents clientRicerca As New FTP_WinInet
    ''' <summary>
    ''' Search mask, copied from txtMask at start so the worker reads a fixed value instead of the
    ''' textbox.
    ''' </summary>
    Dim wMask As String = ""
    ''' <summary>
    ''' Fills txtPathDir on load and is read back from it at start; a double-click replaces it with
    ''' the chosen match's folder.
    ''' </summary>
    Public wPath As String
    ''' <summary>
    ''' Shared between threads: the worker adds to it while the UI thread reads it.
    ''' </summary>
    Dim tb_ris As New List(Of file_trasf_Ftp)
    Private info_progr As New info_progress

    Private Sub frmEditorFTP_Ricerca_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtPathDir.Text = wPath

        olvRisultati.HideSelection = False
        Dim stile As New BrightIdeasSoftware.HeaderFormatStyle
        stile.SetFont(New Font(pfc.Families(0), 10))
        olvRisultati.HeaderFormatStyle = stile
    End Sub
    Private Sub Olvgriglie_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvRisultati.FormatRow
        e.Item.Font = FontRighe(10)

    End Sub
    Private Sub btStart_Click(sender As Object, e As EventArgs) Handles btStart.Click
        ' Cleared before the worker starts, so matches from an earlier search are not mixed in.
        tb_ris.Clear()
        btStart.Visible = False
        btStop.Visible = True
        btChiudi.Enabled = False
        pbinfoEstraz.Visible = True
        wMask = txtMask.Text
        wPath = txtPathDir.Text
        ' DoWork never reports progress itself, so this timer is what drives the list refreshes.
        Timer1.Interval = 1000
        Timer1.Start()
        Control.CheckForIllegalCrossThreadCalls = False
        bwRicerca.RunWorkerAsync()
        olvRisultati.Enabled = False
    End Sub
    Private Sub btStop_Click(sender As Object, e As EventArgs) Handles btStop.Click
        ' Start reappears only if the worker has already finished; otherwise RunWorkerCompleted
        ' shows it later.
        btStart.Visible = Not bwRicerca.IsBusy
        btStop.Visible = False
        btChiudi.Enabled = True
        pbinfoEstraz.Visible = False
        lblinfoEstraz.Text = ""
        ' DoWork checks CancellationPending only once, before the search begins, so CancelAsync by
        ' itself would not reach a search already running.
        clientRicerca.wbreak = True

        olvRisultati.Enabled = True
        bwRicerca.CancelAsync()
    End Sub
    Private Sub bwRicerca_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwRicerca.DoWork
        If bwRicerca.CancellationPending Then
            e.Cancel = True
            Return
        End If
        ' Reset because a previous Stop leaves it True.
        clientRicerca.wbreak = False
        clientRicerca.ftpRicercaRicorsiva(wMask, wPath, tb_ris)
    End Sub
    Private Sub bwRicerca_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRicerca.ProgressChanged
        ' The list the worker is filling is shown as it stands, so matches appear in batches at
        ' each tick.
        ' Locked, as the worker locks each Add, so the list is not read while it grows.
        SyncLock tb_ris
            olvRisultati.SetObjects(tb_ris)
        End SyncLock
        olvRisultati.Refresh()
        ' Shows the client's wlocalFile beside the partial results.
        lblinfoEstraz.Text = clientRicerca.wlocalFile
        Application.DoEvents()
    End Sub
    Private Sub bwRicerca_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRicerca.RunWorkerCompleted
        ' Stopped first so no further ticks request progress once the worker is done.
        Timer1.Stop()
        olvRisultati.SetObjects(tb_ris)
        olvRisultati.Refresh()
        Application.DoEvents()
        btStart.Visible = True
        btStop.Visible = False
        btChiudi.Enabled = True
        pbinfoEstraz.Visible = False
        ' Set on every completion, including one after Stop.
        lblinfoEstraz.Text = "Fatto"
        olvRisultati.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The percentage is not used; the call only raises ProgressChanged on the UI thread.
        bwRicerca.ReportProgress(0)
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Timer1.Stop()
        Me.Dispose()
    End Sub

    Private Sub olvRisultati_DoubleClick(sender As Object, e As EventArgs) Handles olvRisultati.DoubleClick
        If olvRisultati.SelectedObject Is Nothing Then Return
        wPath = olvRisultati.SelectedObject.pathremote
        ' Keeps the text before the last slash, so "/data/a/x.txt" gives "/data/a" and "/x.txt"
        ' gives "".
        wPath = wPath.Substring(0, wPath.LastIndexOf("/"))
        Me.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(olvRisultati)
    End Sub
    Public Sub ImpostaLingua()
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        btStart.Text = CercaTraduzione("start", s_Lingua)
        btStop.Text = CercaTraduzione("stop", s_Lingua)

        lblMask.Text = CercaTraduzione("maschera", s_Lingua)
        lblCercaIN.Text = CercaTraduzione("cercain", s_Lingua)

        lblTesto.Text = CercaTraduzione("ftpricerca", s_Lingua)
    End Sub
#Region "MoveForm"
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseMove

        If MoveForm Then
            ' e.Location is relative to the label, which moves with the form, so each move shifts
            ' the form by the offset from the grab point: grabbed at (10,5), mouse at (30,15)
            ' moves it by (20,10).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If

    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
    Private Sub frmEditorFTP_Ricerca_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Draws a gray solid line around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
End Class
