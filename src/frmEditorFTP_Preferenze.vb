' Shows and edits the FTP proxy settings and the external editor path, all kept as values under
' the current user's "eSettings+" registry key. The constructor sets translated captions, the Load
' handler fills the controls from the registry, and Save writes every value back before closing.
' The proxy text boxes are enabled only while the proxy check box is ticked. The window is dragged
' by its title label and gets a gray border in Paint.
Imports Microsoft.Win32
Imports System.ComponentModel


Public Class frmEditorFTP_Preferenze

    ''' <summary>
    ''' Opened writable when the form is created; Load reads every setting through it, so the key
    ''' and each value are expected to exist.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, because it writes to the controls that call creates.
        ImpostaLingua()

        ImpostaFont(Me)
    End Sub

   

    Private Sub frmEditorFTP_Preferenze_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Disabling first matters when the stored flag is False: the check box stays unchecked, so
        ' CheckedChanged never fires to disable them.
        txtPasswordProxy.Enabled = False
        txtPortProxy.Enabled = False
        txtUrlProxy.Enabled = False
        txtUserProxy.Enabled = False

        ' SetValue stores a Boolean as the text "True" or "False", which VB converts back to a
        ' Boolean here; a True value raises CheckedChanged and enables the boxes.
        chkAbilitaProxy.Checked = regKey.GetValue("FTP_Proxy")
        txtUrlProxy.Text = regKey.GetValue("FTP_urlProxy").ToString
        txtPortProxy.Text = regKey.GetValue("FTP_portProxy").ToString
        txtUserProxy.Text = regKey.GetValue("FTP_userProxy").ToString
        txtPasswordProxy.Text = regKey.GetValue("FTP_passwordProxy").ToString
        txtPathEditor.Text = regKey.GetValue("FTP_pathEditor").ToString
    End Sub

    Public Sub ImpostaLingua()
        ' Each caption is looked up by key in the current language held in s_Lingua.
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        btSalva.Text = CercaTraduzione("salva", s_Lingua)

        chkAbilitaProxy.Text = CercaTraduzione("abilitaProxy", s_Lingua)
        lblUrlProxy.Text = CercaTraduzione("des_urlProxy", s_Lingua)
        lblUserProxy.Text = CercaTraduzione("des_userProxy", s_Lingua)
        lblPortProxy.Text = CercaTraduzione("des_portProxy", s_Lingua)
        lblPasswordProxy.Text = CercaTraduzione("des_passwordProxy", s_Lingua)
        lblPathEditor.Text = CercaTraduzione("des_editorftp", s_Lingua)
        lblTesto.Text = CercaTraduzione("ftppreferenze", s_Lingua)
    End Sub

    Private Sub cmdPath_Click(sender As Object, e As EventArgs) Handles cmdPath.Click
        OpenFileDialog1.Filter = "Program|*.exe"
        OpenFileDialog1.Title = "Select a Editor"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPathEditor.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click
        ' CreateSubKey opens the key or creates it if absent, so saving works even without an
        ' earlier Load.
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("eSettings+")

        key.SetValue("FTP_Proxy", chkAbilitaProxy.Checked)
        key.SetValue("FTP_urlProxy", txtUrlProxy.Text)
        key.SetValue("FTP_portProxy", txtPortProxy.Text)
        key.SetValue("FTP_userProxy", txtUserProxy.Text)
        key.SetValue("FTP_passwordProxy", txtPasswordProxy.Text)
        key.SetValue("FTP_pathEditor", txtPathEditor.Text)

        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        ' Closes the form only after all six values are written; Close discards edits without
        ' saving.
        Dispose()
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Dispose()
    End Sub

    Private Sub chkAbilitaProxy_CheckedChanged(sender As Object, e As EventArgs) Handles chkAbilitaProxy.CheckedChanged

        If chkAbilitaProxy.Checked Then

            txtPasswordProxy.Enabled = True
            txtPortProxy.Enabled = True
            txtUrlProxy.Enabled = True
            txtUserProxy.Enabled = True

        Else

            txtPasswordProxy.Enabled = False
            txtPortProxy.Enabled = False
            txtUrlProxy.Enabled = False
            txtUserProxy.Enabled = False

        End If
    End Sub
#Region " ********* FUNZIONI PER TRASCINARE IL FORM ********* "
    'private storage for the form moving
    Public MoveForm As Boolean
    ''' <summary>
    ''' Mouse position inside lblTesto at the moment the left button went down.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles lblTesto.MouseDown
        'start the form moving since the mouse went down
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    ''' <summary>
    ''' Adds the pointer's offset from the grab point, e.g. grabbed at (10,5) and now at (14,7)
    ''' moves the form by (4,2); the label moves with the form, so the grab point stays under the
    ''' pointer.
    ''' </summary>
    Public Sub MoveForm_MouseMove( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles lblTesto.MouseMove
        'move the form if it's moving
        If MoveForm Then Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
    End Sub

    Public Sub MoveForm_MouseUp( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles lblTesto.MouseUp
        'end the form moving since the mouse went up
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

    Private Sub frmEditorFTP_Preferenze_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' Draws a one-pixel gray outline around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub


End Class
