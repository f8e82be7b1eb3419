<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsoleTelnet
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
    'Può essere modificata in Progettazione Windows.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsoleTelnet))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsl_Profilo = New System.Windows.Forms.ToolStripLabel()
        Me.cbProfilo = New System.Windows.Forms.ToolStripComboBox()
        Me.tsl_Host = New System.Windows.Forms.ToolStripLabel()
        Me.txtHost = New System.Windows.Forms.ToolStripTextBox()
        Me.tsl_NomeUtente = New System.Windows.Forms.ToolStripLabel()
        Me.txtUser = New System.Windows.Forms.ToolStripTextBox()
        Me.tsl_Password = New System.Windows.Forms.ToolStripLabel()
        Me.txtPassword = New System.Windows.Forms.ToolStripTextBox()
        Me.tsl_Porta = New System.Windows.Forms.ToolStripLabel()
        Me.txtPort = New System.Windows.Forms.ToolStripTextBox()
        Me.btConnetti = New System.Windows.Forms.ToolStripButton()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.RichConsole1 = New ESettings_.RichConsole()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.btChiudi)
        Me.Panel5.Location = New System.Drawing.Point(171, 437)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel5.Size = New System.Drawing.Size(587, 38)
        Me.Panel5.TabIndex = 83
        '
        'btChiudi
        '
        Me.btChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(492, 3)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(167, 477)
        Me.Panel1.TabIndex = 84
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tsl_Profilo, Me.cbProfilo, Me.tsl_Host, Me.txtHost, Me.tsl_NomeUtente, Me.txtUser, Me.tsl_Password, Me.txtPassword, Me.tsl_Porta, Me.txtPort, Me.btConnetti})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(167, 477)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 60)
        '
        'tsl_Profilo
        '
        Me.tsl_Profilo.ForeColor = System.Drawing.Color.White
        Me.tsl_Profilo.Name = "tsl_Profilo"
        Me.tsl_Profilo.Size = New System.Drawing.Size(158, 17)
        Me.tsl_Profilo.Text = "Profilo"
        Me.tsl_Profilo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbProfilo
        '
        Me.cbProfilo.BackColor = System.Drawing.Color.White
        Me.cbProfilo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProfilo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbProfilo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProfilo.Name = "cbProfilo"
        Me.cbProfilo.Size = New System.Drawing.Size(156, 25)
        '
        'tsl_Host
        '
        Me.tsl_Host.ForeColor = System.Drawing.Color.White
        Me.tsl_Host.Name = "tsl_Host"
        Me.tsl_Host.Size = New System.Drawing.Size(158, 17)
        Me.tsl_Host.Text = "Host"
        Me.tsl_Host.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHost
        '
        Me.txtHost.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(156, 23)
        '
        'tsl_NomeUtente
        '
        Me.tsl_NomeUtente.ForeColor = System.Drawing.Color.White
        Me.tsl_NomeUtente.Name = "tsl_NomeUtente"
        Me.tsl_NomeUtente.Size = New System.Drawing.Size(158, 17)
        Me.tsl_NomeUtente.Text = "Nome utente"
        Me.tsl_NomeUtente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(156, 23)
        '
        'tsl_Password
        '
        Me.tsl_Password.ForeColor = System.Drawing.Color.White
        Me.tsl_Password.Name = "tsl_Password"
        Me.tsl_Password.Size = New System.Drawing.Size(158, 17)
        Me.tsl_Password.Text = "Password"
        Me.tsl_Password.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(156, 23)
        '
        'tsl_Porta
        '
        Me.tsl_Porta.ForeColor = System.Drawing.Color.White
        Me.tsl_Porta.Name = "tsl_Porta"
        Me.tsl_Porta.Size = New System.Drawing.Size(158, 17)
        Me.tsl_Porta.Text = "Porta"
        Me.tsl_Porta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(156, 23)
        '
        'btConnetti
        '
        Me.btConnetti.AutoSize = False
        Me.btConnetti.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.btConnetti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btConnetti.ForeColor = System.Drawing.Color.White
        Me.btConnetti.Image = CType(resources.GetObject("btConnetti.Image"), System.Drawing.Image)
        Me.btConnetti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btConnetti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btConnetti.Margin = New System.Windows.Forms.Padding(0, 15, 0, 2)
        Me.btConnetti.Name = "btConnetti"
        Me.btConnetti.Size = New System.Drawing.Size(158, 40)
        Me.btConnetti.Text = "Connetti"
        '
        'bt_close
        '
        Me.bt_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_close.BackColor = System.Drawing.Color.Orange
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_close.ForeColor = System.Drawing.Color.White
        Me.bt_close.Location = New System.Drawing.Point(735, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 87
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.Orange
        Me.lblTesto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(168, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(597, 49)
        Me.lblTesto.TabIndex = 86
        Me.lblTesto.Text = "Telnet"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(168, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(597, 5)
        Me.Panel3.TabIndex = 85
        '
        'RichConsole1
        '
        Me.RichConsole1.BackColor = System.Drawing.Color.White
        Me.RichConsole1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichConsole1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichConsole1.ForeColor = System.Drawing.Color.Black
        Me.RichConsole1.Location = New System.Drawing.Point(172, 61)
        Me.RichConsole1.Name = "RichConsole1"
        Me.RichConsole1.Size = New System.Drawing.Size(586, 370)
        Me.RichConsole1.TabIndex = 4
        Me.RichConsole1.Text = ""
        '
        'frmConsoleTelnet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(766, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.RichConsole1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsoleTelnet"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Telnet"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichConsole1 As RichConsole
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btChiudi As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsl_Profilo As ToolStripLabel
    Friend WithEvents cbProfilo As ToolStripComboBox
    Friend WithEvents tsl_Host As ToolStripLabel
    Friend WithEvents txtHost As ToolStripTextBox
    Friend WithEvents tsl_NomeUtente As ToolStripLabel
    Friend WithEvents txtUser As ToolStripTextBox
    Friend WithEvents tsl_Password As ToolStripLabel
    Friend WithEvents txtPassword As ToolStripTextBox
    Friend WithEvents tsl_Porta As ToolStripLabel
    Friend WithEvents txtPort As ToolStripTextBox
    Friend WithEvents btConnetti As ToolStripButton
    Friend WithEvents bt_close As Button
    Friend WithEvents lblTesto As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
End Class
