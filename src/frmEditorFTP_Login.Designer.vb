<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP_Login
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The form ends itself with Dispose; under Mono that leaves the other windows disabled
            ' unless the dialog is closed first.
            If disposing AndAlso Modal Then Close()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFTP_Login))
        Me.lbProfili = New System.Windows.Forms.ListBox()
        Me.pnllogin = New System.Windows.Forms.Panel()
        Me.txtProfilo = New System.Windows.Forms.TextBox()
        Me.lblProfilo = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.btEdit = New System.Windows.Forms.Button()
        Me.btCancella = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btPreferenze = New System.Windows.Forms.Button()
        Me.pnllogin.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbProfili
        '
        Me.lbProfili.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbProfili.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProfili.FormattingEnabled = True
        Me.lbProfili.ItemHeight = 17
        Me.lbProfili.Location = New System.Drawing.Point(16, 61)
        Me.lbProfili.Name = "lbProfili"
        Me.lbProfili.Size = New System.Drawing.Size(157, 189)
        Me.lbProfili.TabIndex = 1
        '
        'pnllogin
        '
        Me.pnllogin.Controls.Add(Me.txtProfilo)
        Me.pnllogin.Controls.Add(Me.lblProfilo)
        Me.pnllogin.Controls.Add(Me.txtPort)
        Me.pnllogin.Controls.Add(Me.lblPort)
        Me.pnllogin.Controls.Add(Me.txtPassword)
        Me.pnllogin.Controls.Add(Me.lblPassword)
        Me.pnllogin.Controls.Add(Me.txtUser)
        Me.pnllogin.Controls.Add(Me.lblUser)
        Me.pnllogin.Controls.Add(Me.txtHost)
        Me.pnllogin.Controls.Add(Me.lblHost)
        Me.pnllogin.Location = New System.Drawing.Point(179, 62)
        Me.pnllogin.Name = "pnllogin"
        Me.pnllogin.Size = New System.Drawing.Size(254, 228)
        Me.pnllogin.TabIndex = 2
        '
        'txtProfilo
        '
        Me.txtProfilo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfilo.Location = New System.Drawing.Point(15, 27)
        Me.txtProfilo.Name = "txtProfilo"
        Me.txtProfilo.Size = New System.Drawing.Size(219, 23)
        Me.txtProfilo.TabIndex = 1
        '
        'lblProfilo
        '
        Me.lblProfilo.AutoSize = True
        Me.lblProfilo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfilo.Location = New System.Drawing.Point(11, 7)
        Me.lblProfilo.Name = "lblProfilo"
        Me.lblProfilo.Size = New System.Drawing.Size(48, 17)
        Me.lblProfilo.TabIndex = 13
        Me.lblProfilo.Text = "Profilo"
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Location = New System.Drawing.Point(142, 169)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(92, 23)
        Me.txtPort.TabIndex = 5
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.Location = New System.Drawing.Point(139, 149)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(34, 17)
        Me.lblPort.TabIndex = 6
        Me.lblPort.Text = "Port"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(15, 170)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(104, 23)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(11, 149)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(69, 17)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "Password"
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(15, 122)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(219, 23)
        Me.txtUser.TabIndex = 3
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(13, 102)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(33, 17)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "User"
        '
        'txtHost
        '
        Me.txtHost.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHost.Location = New System.Drawing.Point(15, 75)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(219, 23)
        Me.txtHost.TabIndex = 2
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHost.Location = New System.Drawing.Point(13, 54)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(36, 17)
        Me.lblHost.TabIndex = 0
        Me.lblHost.Text = "Host"
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.lblTesto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(1, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(439, 49)
        Me.lblTesto.TabIndex = 95
        Me.lblTesto.Text = "Login Ftp Client tool"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Orange
        Me.Panel1.Location = New System.Drawing.Point(1, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 5)
        Me.Panel1.TabIndex = 96
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btSalva)
        Me.FlowLayoutPanel1.Controls.Add(Me.btEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btCancella)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(16, 296)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(259, 36)
        Me.FlowLayoutPanel1.TabIndex = 98
        '
        'btSalva
        '
        Me.btSalva.AutoSize = True
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.FlatAppearance.BorderSize = 0
        Me.btSalva.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(187, 3)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(69, 27)
        Me.btSalva.TabIndex = 9
        Me.btSalva.Text = "Salva"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'btEdit
        '
        Me.btEdit.AutoSize = True
        Me.btEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btEdit.FlatAppearance.BorderSize = 0
        Me.btEdit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btEdit.Image = CType(resources.GetObject("btEdit.Image"), System.Drawing.Image)
        Me.btEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btEdit.Location = New System.Drawing.Point(123, 3)
        Me.btEdit.Name = "btEdit"
        Me.btEdit.Size = New System.Drawing.Size(58, 27)
        Me.btEdit.TabIndex = 8
        Me.btEdit.Text = "Edit"
        Me.btEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btEdit.UseVisualStyleBackColor = True
        '
        'btCancella
        '
        Me.btCancella.AutoSize = True
        Me.btCancella.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btCancella.FlatAppearance.BorderSize = 0
        Me.btCancella.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancella.Image = CType(resources.GetObject("btCancella.Image"), System.Drawing.Image)
        Me.btCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCancella.Location = New System.Drawing.Point(24, 3)
        Me.btCancella.Name = "btCancella"
        Me.btCancella.Size = New System.Drawing.Size(93, 27)
        Me.btCancella.TabIndex = 10
        Me.btCancella.Text = "Cancella"
        Me.btCancella.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCancella.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btCancella.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btClose)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(278, 296)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(156, 36)
        Me.FlowLayoutPanel2.TabIndex = 97
        '
        'btClose
        '
        Me.btClose.AutoSize = True
        Me.btClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btClose.FlatAppearance.BorderSize = 0
        Me.btClose.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClose.Image = CType(resources.GetObject("btClose.Image"), System.Drawing.Image)
        Me.btClose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btClose.Location = New System.Drawing.Point(83, 3)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(70, 27)
        Me.btClose.TabIndex = 7
        Me.btClose.Text = "Close"
        Me.btClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btClose.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btPreferenze
        '
        Me.btPreferenze.AutoSize = True
        Me.btPreferenze.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btPreferenze.FlatAppearance.BorderSize = 0
        Me.btPreferenze.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPreferenze.Image = CType(resources.GetObject("btPreferenze.Image"), System.Drawing.Image)
        Me.btPreferenze.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPreferenze.Location = New System.Drawing.Point(52, 263)
        Me.btPreferenze.Name = "btPreferenze"
        Me.btPreferenze.Size = New System.Drawing.Size(100, 27)
        Me.btPreferenze.TabIndex = 99
        Me.btPreferenze.Text = "Preferenze"
        Me.btPreferenze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPreferenze.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btPreferenze.UseVisualStyleBackColor = True
        '
        'frmEditorFTP_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(441, 344)
        Me.Controls.Add(Me.btPreferenze)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.pnllogin)
        Me.Controls.Add(Me.lbProfili)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEditorFTP_Login"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorFTP_Login"
        Me.pnllogin.ResumeLayout(False)
        Me.pnllogin.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbProfili As System.Windows.Forms.ListBox
    Friend WithEvents pnllogin As System.Windows.Forms.Panel
    Friend WithEvents txtProfilo As System.Windows.Forms.TextBox
    Friend WithEvents lblProfilo As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents btEdit As System.Windows.Forms.Button
    Friend WithEvents btCancella As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btPreferenze As System.Windows.Forms.Button
End Class
