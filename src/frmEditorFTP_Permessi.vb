''' <summary>
''' A dialog for editing Unix-style permissions on the objects selected in an FTP list view. It
''' keeps three views of one mode in step: twelve check boxes, a four-digit text box and a
''' nine-character rwx string. Mouse clicks on the boxes recompute the digits and the string, and
''' key-ups in the text box re-tick the boxes from the digits. On load, the first selected item's
''' permission string seeds all three views. Save starts a BackgroundWorker that sends SITE CHMOD
''' with those digits for each selected item, and also for listed entries when recursion is ticked;
''' the form disposes itself when the worker completes. tbdati must be set before Load.
''' </summary>
Public Class frmEditorFTP_Permessi
    Public tbdati As BrightIdeasSoftware.ObjectListView
    Public path_remote As String
    ''' <summary>
    ''' Holds the mode's digits as a plain decimal number, special/user/group/other, so rwxr-xr-x is
    ''' 755 and not the octal value; DoWork prints it straight into SITE CHMOD.
    ''' </summary>
    Public valoreOttale As Integer = 0
    Public stringaPermessi As String = ""
    Public NomeFile As String = ""
    Public pathfile As String = ""
    Public sizefile As String = ""
    Public tipofile As String = ""
    Public ricorsivo As Boolean = False
    Public modifica As Boolean = False
    Public WithEvents clientPermessi As New FTP_WinInet
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
#Region "Routine cahecbox"

    ''' <summary>
    ''' Wired to MouseClick rather than CheckedChanged, so it runs only on user clicks. Setting
    ''' Checked from code, as txtOttale_TextChanged does, does not re-enter it, which is why that
    ''' method rebuilds the string itself.
    ''' </summary>
    Private Sub chb_PR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_UID.MouseClick, chb_STICKY.MouseClick, chb_PX.MouseClick, chb_PW.MouseClick, chb_PR.MouseClick, chb_GX.MouseClick, chb_GW.MouseClick, chb_GR.MouseClick, chb_GID.MouseClick, chb_AX.MouseClick, chb_AW.MouseClick, chb_AR.MouseClick
        ' Each CheckState counts as 1 when checked and 0 when unchecked, and is weighted into its
        ' decimal digit. For example, user rwx, group r-x and other r-x give 7*100 + 5*10 + 5 =
        ' 755, and adding the setuid box gives 4755.
        valoreOttale = (chb_PR.CheckState * 4 + chb_PW.CheckState * 2 + chb_PX.CheckState) * 100 + chb_UID.CheckState * 4000 + (chb_GR.CheckState * 4 + chb_GW.CheckState * 2 + chb_GX.CheckState) * 10 + chb_GID.CheckState * 2000 + (chb_AR.CheckState * 4 + chb_AW.CheckState * 2 + chb_AX.CheckState + chb_STICKY.CheckState * 1000)
        ' The third character of each triad merges execute with its special bit: both set give s
        ' (t for other), special only gives S (T), execute only gives x, and neither gives -.
        stringaPermessi = (If(chb_PR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_PW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_PX.CheckState = CheckState.Checked And chb_UID.CheckState = CheckState.Checked, "s", If(chb_PX.CheckState = CheckState.Unchecked And chb_UID.CheckState = CheckState.Checked, "S", If(chb_PX.CheckState = CheckState.Checked And chb_UID.CheckState = CheckState.Unchecked, "x", "-")))) +
                            (If(chb_GR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_GW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_GX.CheckState = CheckState.Checked And chb_GID.CheckState = CheckState.Checked, "s", If(chb_GX.CheckState = CheckState.Unchecked And chb_GID.CheckState = CheckState.Checked, "S", If(chb_GX.CheckState = CheckState.Checked And chb_GID.CheckState = CheckState.Unchecked, "x", "-")))) +
                            (If(chb_AR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_AW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_AX.CheckState = CheckState.Checked And chb_STICKY.CheckState = CheckState.Checked, "t", If(chb_AX.CheckState = CheckState.Unchecked And chb_STICKY.CheckState = CheckState.Checked, "T", If(chb_AX.CheckState = CheckState.Checked And chb_STICKY.CheckState = CheckState.Unchecked, "x", "-"))))
        txtOttale.Text = valoreOttale
        lblPermessi.Text = stringaPermessi
    End Sub
#End Region

    Private Sub frmEditorFTP_Permessi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only Nothing is guarded. The code below indexes item 0, so at least one object must be
        ' selected.
        If tbdati.SelectedObjects IsNot Nothing Then
            Dim numerodir, numerofile As Integer
            Dim dimensione As Long = 0
            'devo contare quante cartelle e file ho selezionato
            For Each dati In tbdati.SelectedObjects
                ' tipofile 1 is counted as a directory and 3 as a file. The sizes of all selected
                ' items are summed, whatever their type.
                If dati.tipofile = 1 Then numerodir += 1
                If dati.tipofile = 3 Then numerofile += 1
                dimensione += dati.sizefile
            Next
            If numerodir = 0 Then
                lblNomeFile.Text = numerofile.ToString + " file"
            Else
                If numerofile = 0 Then
                    lblNomeFile.Text = numerodir.ToString + " directory "
                Else
                    lblNomeFile.Text = numerodir.ToString + " directory   " + numerofile.ToString + " file"
                End If
            End If
            lblPathFile.Text = path_remote
            lblSizeFile.Text = dimensione.ToString

            ' The whole selection starts from the first item's permissions. permfile must have at
            ' least nine characters, or the Substring calls below throw.
            stringaPermessi = tbdati.SelectedObjects(0).permfile

            If numerodir > 0 Then
                chkRicorsivo.Visible = True
                btCalcolaDim.Visible = True
                pbFile.Image = ImageList1.Images(0)
            Else
                chkRicorsivo.Visible = False
                btCalcolaDim.Visible = False
                pbFile.Image = ImageList1.Images(1)
            End If
            lblPermessi.Text = stringaPermessi
            valoreOttale = 0
            ' su valoreottale usiamo un numero a 4 cifre 
            ' ABCD 
            ' A identifica (SUID = 4, SGID = 2 e STIKY = 1)
            ' B identifica il proprietario
            ' C identifica il gruppo propietario
            ' D identifica altri uteni

            '100=e le altre a seguire
            If stringaPermessi.Substring(0, 1) <> "-" Then
                valoreOttale += 400 'r
            End If
            If stringaPermessi.Substring(1, 1) <> "-" Then
                valoreOttale += 200 'w
            End If
            If stringaPermessi.Substring(2, 1) = "x" Then
                valoreOttale += 100 'e
            End If
            If stringaPermessi.Substring(2, 1) = "s" Then
                ' s means execute plus setuid, so 100 + 4000. S adds 4000 alone. As a full
                ' example, "rwsr-xr-T" gives 4700 + 50 + 1004 = 5754.
                valoreOttale += 4100 'e
            End If
            If stringaPermessi.Substring(2, 1) = "S" Then
                valoreOttale += 4000 'e
            End If


            'ee le altre a seguire 
            If stringaPermessi.Substring(3, 1) <> "-" Then
                valoreOttale += 40 'r
            End If
            If stringaPermessi.Substring(4, 1) <> "-" Then
                valoreOttale += 20 'w
            End If
            If stringaPermessi.Substring(5, 1) = "x" Then
                valoreOttale += 10 'e
            End If
            If stringaPermessi.Substring(5, 1) = "s" Then
                valoreOttale += 2010 'e
            End If
            If stringaPermessi.Substring(5, 1) = "S" Then
                valoreOttale += 2000 'e
            End If
            'le altre a seguire
            If stringaPermessi.Substring(6, 1) <> "-" Then
                valoreOttale += 4 'r
            End If
            If stringaPermessi.Substring(7, 1) <> "-" Then
                valoreOttale += 2 'w
            End If
            If stringaPermessi.Substring(8, 1) = "x" Then
                valoreOttale += 1 'e
            End If
            If stringaPermessi.Substring(8, 1) = "t" Then
                valoreOttale += 1001 'e
            End If
            If stringaPermessi.Substring(8, 1) = "T" Then
                valoreOttale += 1000 'e
            End If

            txtOttale.Text = valoreOttale
            ' This is called directly because the handler listens to KeyUp, so assigning Text
            ' above does not tick the boxes by itself.
            txtOttale_TextChanged(sender, e)
        End If
    End Sub


    Private Sub txtOttale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOttale.KeyUp
        ' Padding with zeros and then keeping the rightmost four characters gives "755" → "0755"
        ' and "" → "0000". Longer text keeps only its last four digits, so "12345" → "2345".
        Dim ss As String = Strings.Right("0000" & txtOttale.Text, 4)
        Dim d_other, d_group, d_user, d_special As Integer
        d_other = CInt(ss.Substring(3, 1))
        d_group = CInt(ss.Substring(2, 1))
        d_user = CInt(ss.Substring(1, 1))
        d_special = CInt(ss.Substring(0, 1))
        ' Checked takes the masked Integer as a Boolean, so any nonzero bit ticks the box. A digit
        ' of 9 ticks only execute, because 9 And 4 and 9 And 2 are both 0.
        chb_AR.Checked = (d_other And 4)
        chb_AW.Checked = (d_other And 2)
        chb_AX.Checked = (d_other And 1)
        chb_GR.Checked = (d_group And 4)
        chb_GW.Checked = (d_group And 2)
        chb_GX.Checked = (d_group And 1)
        chb_PR.Checked = (d_user And 4)
        chb_PW.Checked = (d_user And 2)
        chb_PX.Checked = (d_user And 1)
        chb_UID.Checked = (d_special And 4)
        chb_GID.Checked = (d_special And 2)
        chb_STICKY.Checked = (d_special And 1)
        stringaPermessi = (If(chb_PR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_PW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_PX.CheckState = CheckState.Checked And chb_UID.CheckState = CheckState.Checked, "s", If(chb_PX.CheckState = CheckState.Unchecked And chb_UID.CheckState = CheckState.Checked, "S", If(chb_PX.CheckState = CheckState.Checked And chb_UID.CheckState = CheckState.Unchecked, "x", "-")))) +
                            (If(chb_GR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_GW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_GX.CheckState = CheckState.Checked And chb_GID.CheckState = CheckState.Checked, "s", If(chb_GX.CheckState = CheckState.Unchecked And chb_GID.CheckState = CheckState.Checked, "S", If(chb_GX.CheckState = CheckState.Checked And chb_GID.CheckState = CheckState.Unchecked, "x", "-")))) +
                            (If(chb_AR.CheckState = CheckState.Checked, "r", "-")) +
                            (If(chb_AW.CheckState = CheckState.Checked, "w", "-")) +
                            (If(chb_AX.CheckState = CheckState.Checked And chb_STICKY.CheckState = CheckState.Checked, "t", If(chb_AX.CheckState = CheckState.Unchecked And chb_STICKY.CheckState = CheckState.Checked, "T", If(chb_AX.CheckState = CheckState.Checked And chb_STICKY.CheckState = CheckState.Unchecked, "x", "-")))) 'RWXRWXRWX
        lblPermessi.Text = stringaPermessi
        ' The value is built from the same trimmed digits the boxes show, each cut to its three
        ' bits; "0755" becomes 755, so the mode's digits are kept as a decimal integer.
        valoreOttale = (d_special And 7) * 1000 + (d_user And 7) * 100 + (d_group And 7) * 10 + (d_other And 7)
    End Sub

    Private Sub btSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click
        ' This switches off the cross-thread check for the whole process. DoWork depends on that,
        ' because it reads chkRicorsivo from the worker thread.
        Control.CheckForIllegalCrossThreadCalls = False
        ' A second click while the worker runs is ignored instead of starting a second run.
        If bwPermessi.IsBusy Then Exit Sub
        bwPermessi.RunWorkerAsync(tbdati.SelectedObjects)
    End Sub

    Private Sub bwPermessi_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwPermessi.DoWork
        ' The selected items are flattened into one list first, so the CHMOD loop below walks
        ' selection and recursive listing alike.
        Dim listapermessi As New List(Of file_trasf_Ftp)
        Dim msgErrore As String = ""
        Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.WaitCursor))

        For Each files In e.Argument
            Dim app As New file_trasf_Ftp
            app.pathremote = files.pathfile
            app.nomefile = files.nomefile
            app.tipo = files.tipofile
            listapermessi.Add(app)
            ' Recursion is read from the check box itself on the worker thread. Selected
            ' directories are listed only when it is ticked.
            If chkRicorsivo.Checked And files.tipofile = 1 Then
                ' listapermessi is handed to the listing call, and the loop below then walks
                ' whatever that list holds.
                clientPermessi.ftpDirectoryListRecurs("\", "/", files.PathFile + "/" + files.NomeFile, listapermessi)
            End If
        Next
        For Each files In listapermessi
            ' Cancellation, requested by btChiudi, is checked before each command, so the command
            ' already sent finishes first.
            If bwPermessi.CancellationPending Then
                e.Cancel = True
                Exit For
            Else
                ' For example, valoreOttale 755, pathremote "/www" and nomefile "a.txt" send "SITE
                ' CHMOD 755 /www/a.txt". A special digit of 0 is simply dropped, since the value
                ' is an integer.
                msgErrore = clientPermessi.FTPCommandFile("SITE CHMOD " & valoreOttale.ToString & " " & files.pathremote & "/" & files.nomefile)
                ' Any non-empty reply is treated as failure. The first failure is shown on the UI
                ' thread through Invoke and stops the remaining items.
                If msgErrore <> "" Then
                    Me.Invoke(New MethodInvoker(Sub()
                                                    Dim ferr As New frmMessageBox("Display", messageIcon.Warning, msgErrore)
                                                    ferr.ShowDialog(Me)
                                                End Sub))
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Next
        Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
    End Sub

    Private Sub bwPermessi_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwPermessi.RunWorkerCompleted
        ' Runs after success, cancellation or error alike, so the dialog always closes once a save
        ' has started.
        Me.Dispose()
    End Sub

    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click
        ' While a save is running, closing only requests cancellation. The form is then disposed
        ' by RunWorkerCompleted instead of here, so the worker never outlives its form.
        If bwPermessi.IsBusy Then
            bwPermessi.CancelAsync()
            Exit Sub
        End If
        Me.Dispose()
    End Sub
    Private Sub txtOttale_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOttale.KeyDown
        ' KeyData carries modifier flags too. Any key with Shift, Ctrl or Alt therefore exceeds 57
        ' and is suppressed, which leaves only the top-row digits D0–D9 (48–57) plus Back, Left,
        ' Right, Delete and FinalMode. The digits 8 and 9 are not rejected here.
        If CInt(e.KeyData) < 48 And e.KeyData <> Keys.FinalMode And e.KeyData <> Keys.Left _
                And e.KeyData <> Keys.Delete And e.KeyData <> Keys.Right And e.KeyData <> Keys.Back Then
            e.SuppressKeyPress = True
        End If
        If CInt(e.KeyData) > 57 Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub chkRicorsivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRicorsivo.CheckedChanged
        ' ricorsivo mirrors the box, but DoWork reads chkRicorsivo directly.
        ricorsivo = chkRicorsivo.Checked
    End Sub


    ''' <summary>
    ''' Runs synchronously on the UI thread, so the form stays busy while each selected directory is
    ''' listed recursively.
    ''' </summary>
    Private Sub btCalcolaDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalcolaDim.Click
        Dim dimensione As Long = 0
        Dim nfile As Integer = 0
        Dim ndir As Integer = 0
        Dim listadirectories As New List(Of file_trasf_Ftp)
        Me.Cursor = Cursors.WaitCursor
        For Each dati In tbdati.SelectedObjects
            If dati.tipofile = 1 Then
                clientPermessi.ftpDirectoryListRecurs("\", "/", dati.PathFile + "/" + dati.NomeFile, listadirectories)
            End If
            If dati.tipofile = 3 Then
                dimensione += dati.sizefile
                nfile += 1
            End If
        Next
        ' The sizes of every listed entry are added to the sizes of the selected files. The
        ' selected directories' own sizefile values are not counted here, unlike at load.
        dimensione += listadirectories.Sum(Function(tbapp As file_trasf_Ftp) tbapp.size)
        nfile += Enumerable.Count(listadirectories, Function(tbapp As file_trasf_Ftp) tbapp.tipo = 3)
        ' ndir counts only entries found by the listing, not the selected directories themselves.
        ' For example, one selected directory holding two files and one subdirectory reports 1
        ' directory and 2 files.
        ndir += Enumerable.Count(listadirectories, Function(tbapp As file_trasf_Ftp) tbapp.tipo = 1)
        If ndir = 0 Then
            lblNomeFile.Text = nfile.ToString + " file"
        Else
            If nfile = 0 Then
                lblNomeFile.Text = ndir.ToString + " directory "
            Else
                lblNomeFile.Text = ndir.ToString + " directory   " + nfile.ToString + " file"
            End If
        End If
        lblSizeFile.Text = GetFileSize(dimensione)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub
    Public Sub ImpostaLingua()
        Me.btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        Me.btSalva.Text = CercaTraduzione("SI", s_Lingua)
        Me.btCalcolaDim.Text = CercaTraduzione("calcoladimensione", s_Lingua)
        Me.GBFile.Text = CercaTraduzione("file", s_Lingua)
        Me.GBPermessi.Text = CercaTraduzione("permessi", s_Lingua)
        Me.lblPercorso.Text = CercaTraduzione("percorso", s_Lingua)
        Me.lblDimensione.Text = CercaTraduzione("sizefile", s_Lingua)
        Me.lblProprietario.Text = CercaTraduzione("proprietario", s_Lingua)
        Me.lblGruppo.Text = CercaTraduzione("gruppo", s_Lingua)
        Me.lblAltri.Text = CercaTraduzione("altri", s_Lingua)
        Me.lblOttale.Text = CercaTraduzione("ottale", s_Lingua)
        Me.chkRicorsivo.Text = CercaTraduzione("ricorsivo", s_Lingua)
        Me.lblTesto.Text = CercaTraduzione("ftppermessi", s_Lingua)

    End Sub
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
    lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' The grab point is stored in lblTesto's own coordinates.
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
    lblTesto.MouseMove
        If MoveForm Then
            ' Because the label moves with the form, the pointer's offset from the grab point
            ' equals the distance still to move. Grabbing at (10,5) with the pointer now at (14,8)
            ' moves the form by (4,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
    lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmEditorFTP_Permessi_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' Draws a one-pixel gray line around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' No Handles clause ties this to a control here. When called, it restores the cursor, clears
    ''' Tag and disposes the form.
    ''' </summary>
    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
End Class
