Imports ESettings_.Modulo_Generico
Imports Microsoft.Win32

Public Class frmEditorFTP_Login
    ''' <summary>
    ''' Opened for read-write access on a per-user key.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Saved FTP profiles, filled from setting.xml; profile i is shown in lbProfili at row i+1
    ''' because row 0 holds the add-profile entry.
    ''' </summary>
    Public tb_Setting As New List(Of rec_setting)
    ''' <summary>
    ''' Row index selected in lbProfili minus one, so it indexes tb_Setting directly; -1 means the
    ''' add-profile row is selected and the next save appends a new profile.
    ''' </summary>
    Dim indice As Integer


    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ImpostaLingua()
        ImpostaFont(Me)


        ' When the file is missing, tb_Setting stays an empty list and the form starts with only
        ' the add-profile row.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\setting.xml") Then
            tb_Setting = deserializeXML(Application.StartupPath & "\setting.xml", "rec_setting")

        End If

    End Sub

#Region "Lingua"
    Sub ImpostaLingua()
        btClose.Text = CercaTraduzione("chiudi", s_Lingua)
        btSalva.Text = CercaTraduzione("salva", s_Lingua)
        btEdit.Text = CercaTraduzione("modifica", s_Lingua)
        btCancella.Text = CercaTraduzione("cancella", s_Lingua)
        lblProfilo.Text = CercaTraduzione("profilo", s_Lingua)
        lblHost.Text = CercaTraduzione("host", s_Lingua)
        lblUser.Text = CercaTraduzione("des_User", s_Lingua)
        lblPassword.Text = CercaTraduzione("des_Password", s_Lingua)
        lblPort.Text = CercaTraduzione("des_PortaFTP", s_Lingua)
        btPreferenze.Text = CercaTraduzione("preferenze", s_Lingua)
        lblTesto.Text = CercaTraduzione("ftplogin", s_Lingua)
    End Sub
#End Region
#Region "Form Function"
    Private Sub frmEditorFTP_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load also serves as the refresh after save and delete: it rebuilds the list from
        ' tb_Setting and puts the buttons back into read-only mode.
        lbProfili.Items.Clear()

        btEdit.Visible = True
        btSalva.Visible = False
        btCancella.Visible = False
        pnllogin.Enabled = False

        Try
            ' This placeholder always takes row 0, which is why every profile index is shifted by
            ' one.
            lbProfili.Items.Add("..aggiungi profilo")
            For Each app In tb_Setting
                lbProfili.Items.Add(app.profilo)
            Next

            ' Selecting row 1 raises SelectedIndexChanged, which fills the fields with the first
            ' saved profile; with no profiles nothing is selected and there is nothing to edit.
            If lbProfili.Items.Count > 1 Then
                lbProfili.SetSelected(1, True)
            Else
                btEdit.Visible = False
            End If
        Catch ex As Exception
            Dim frm As New frmMessageBox("Display", CInt(e_messageType.errore), ex.Message)
            frm.ShowDialog()
            frm.Dispose()
        End Try

    End Sub

    Private Sub lbProfili_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbProfili.SelectedIndexChanged
        ' Guards against SelectedIndex -1, which occurs when the list is cleared or left with no
        ' selection.
        If lbProfili.SelectedIndex < 0 Then Exit Sub
        ' Example: selecting row 3 gives indice 2, the third profile in tb_Setting; selecting row
        ' 0 gives -1.
        indice = lbProfili.SelectedIndex - 1
        If indice = -1 Then
            ' A new profile starts unlocked with the name editable and port 21 as the default.
            txtProfilo.Text = "Nuovo profilo"
            txtHost.Text = ""
            txtUser.Text = ""
            txtPassword.Text = ""
            txtPort.Text = "21"
            btEdit.Visible = False
            btCancella.Visible = False
            btSalva.Visible = True
            pnllogin.Enabled = True
            txtProfilo.Enabled = True

        Else
            txtProfilo.Text = tb_Setting(indice).profilo
            txtHost.Text = tb_Setting(indice).IP
            txtUser.Text = tb_Setting(indice).User
            txtPassword.Text = tb_Setting(indice).Password
            txtPort.Text = tb_Setting(indice).Port
            btEdit.Visible = True
            ' Delete appears only after Edit is pressed, so a profile cannot be removed straight
            ' from the read-only view.
            btCancella.Visible = False
            btSalva.Visible = False
            pnllogin.Enabled = False
            txtProfilo.Enabled = False
        End If

    End Sub

    Private Sub btCancella_Click(sender As Object, e As EventArgs) Handles btCancella.Click
        ' Relies on indice from the last selection; the rewritten file then reflects the removal.
        tb_Setting.RemoveAt(indice)
        SerializzaXML(tb_Setting, Application.StartupPath & "\setting.xml", "rec_setting")

        btEdit.Visible = True
        btSalva.Visible = False
        btCancella.Visible = False
        pnllogin.Enabled = False

        ' Reloading reselects the first remaining profile, or the add-profile state if none
        ' remain.
        frmEditorFTP_Login_Load(sender, e)
    End Sub

    Private Sub btEdit_Click(sender As Object, e As EventArgs) Handles btEdit.Click
        btEdit.Visible = False
        btSalva.Visible = True
        btCancella.Visible = True
        pnllogin.Enabled = True
        txtProfilo.Enabled = False
    End Sub

    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click
        ' The duplicate-name check applies only while txtProfilo is enabled, that is, only for a
        ' new profile, because an existing profile's name field is locked.
        If tb_Setting IsNot Nothing AndAlso (From tbapp As rec_setting In tb_Setting Where tbapp.profilo = txtProfilo.Text).Count > 0 And txtProfilo.Enabled Then
            Dim frm As New frmMessageBox("Display", CInt(e_messageType.errore), msg045)
            frm.ShowDialog()
            frm.Dispose()
            Exit Sub
        End If

        ' With indice -1 the record is appended; otherwise the selected profile is overwritten in
        ' place, keeping its position in the list.
        If indice = -1 Then
            'begining
            Dim app As New rec_setting
            app.profilo = txtProfilo.Text
            app.IP = txtHost.Text
            app.User = txtUser.Text
            app.Password = txtPassword.Text
            app.Port = txtPort.Text
            tb_Setting.Add(app)

            SerializzaXML(tb_Setting, Application.StartupPath & "\setting.xml", "rec_setting")
            frmEditorFTP_Login_Load(sender, e)
        Else
            tb_Setting(indice).profilo = txtProfilo.Text
            tb_Setting(indice).User = txtUser.Text
            tb_Setting(indice).Password = txtPassword.Text
            tb_Setting(indice).Port = txtPort.Text
            tb_Setting(indice).IP = txtHost.Text

            SerializzaXML(tb_Setting, Application.StartupPath & "\setting.xml", "rec_setting")

        End If


        btEdit.Visible = True
        btSalva.Visible = False
        btCancella.Visible = False
        pnllogin.Enabled = False

        ' Rebuilds the list so a renamed or added profile appears, and the selection returns to
        ' row 1.
        frmEditorFTP_Login_Load(sender, e)

    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub btPreferenze_Click(sender As Object, e As EventArgs) Handles btPreferenze.Click
        Dim preference As New frmEditorFTP_Preferenze
        preference.ShowDialog()
        preference.Dispose()
    End Sub

#End Region
    ''' <summary>
    ''' Drag state for moving the form by its title label; it is set on left mouse down and cleared
    ''' on left mouse up.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    ''' <summary>Eventi del form per muoverlo</summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' Stores the grab point relative to the label, which is the offset to keep constant
            ' while dragging.
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' Because the label moves with the form, e.Location stays relative to it. Example:
            ' grabbed at (10,5) and now at (15,8), the form shifts by (5,3).
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub frmEditorFTP_Login_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Draws a one-pixel gray frame around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

End Class
