<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP_Preferenze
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFTP_Preferenze))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.cmdPath = New System.Windows.Forms.Button()
        Me.txtPathEditor = New System.Windows.Forms.TextBox()
        Me.lblPathEditor = New System.Windows.Forms.Label()
        Me.txtPasswordProxy = New System.Windows.Forms.TextBox()
        Me.lblPasswordProxy = New System.Windows.Forms.Label()
        Me.txtUserProxy = New System.Windows.Forms.TextBox()
        Me.lblUserProxy = New System.Windows.Forms.Label()
        Me.txtUrlProxy = New System.Windows.Forms.TextBox()
        Me.lblUrlProxy = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblPortProxy = New System.Windows.Forms.Label()
        Me.txtPortProxy = New System.Windows.Forms.TextBox()
        Me.chkAbilitaProxy = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Orange
        Me.Panel1.Location = New System.Drawing.Point(1, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 5)
        Me.Panel1.TabIndex = 98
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
        Me.lblTesto.Size = New System.Drawing.Size(322, 49)
        Me.lblTesto.TabIndex = 97
        Me.lblTesto.Text = "Preferenze Ftp Client tool"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.btChiudi)
        Me.FlowLayoutPanel2.Controls.Add(Me.btSalva)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(8, 279)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(315, 38)
        Me.FlowLayoutPanel2.TabIndex = 99
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(228, 3)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'btSalva
        '
        Me.btSalva.AutoSize = True
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.FlatAppearance.BorderSize = 0
        Me.btSalva.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(145, 3)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(77, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "Salva"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'cmdPath
        '
        Me.cmdPath.AutoSize = True
        Me.cmdPath.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdPath.FlatAppearance.BorderSize = 0
        Me.cmdPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPath.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPath.Image = CType(resources.GetObject("cmdPath.Image"), System.Drawing.Image)
        Me.cmdPath.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPath.Location = New System.Drawing.Point(295, 78)
        Me.cmdPath.Name = "cmdPath"
        Me.cmdPath.Size = New System.Drawing.Size(22, 22)
        Me.cmdPath.TabIndex = 102
        Me.cmdPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPath.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdPath.UseVisualStyleBackColor = True
        '
        'txtPathEditor
        '
        Me.txtPathEditor.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathEditor.Location = New System.Drawing.Point(4, 77)
        Me.txtPathEditor.Name = "txtPathEditor"
        Me.txtPathEditor.Size = New System.Drawing.Size(285, 23)
        Me.txtPathEditor.TabIndex = 101
        '
        'lblPathEditor
        '
        Me.lblPathEditor.AutoSize = True
        Me.lblPathEditor.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPathEditor.Location = New System.Drawing.Point(4, 58)
        Me.lblPathEditor.Name = "lblPathEditor"
        Me.lblPathEditor.Size = New System.Drawing.Size(102, 17)
        Me.lblPathEditor.TabIndex = 100
        Me.lblPathEditor.Text = "Path editor ftp"
        '
        'txtPasswordProxy
        '
        Me.txtPasswordProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasswordProxy.Location = New System.Drawing.Point(6, 251)
        Me.txtPasswordProxy.Name = "txtPasswordProxy"
        Me.txtPasswordProxy.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordProxy.Size = New System.Drawing.Size(311, 23)
        Me.txtPasswordProxy.TabIndex = 107
        Me.txtPasswordProxy.UseSystemPasswordChar = True
        '
        'lblPasswordProxy
        '
        Me.lblPasswordProxy.AutoSize = True
        Me.lblPasswordProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordProxy.Location = New System.Drawing.Point(4, 231)
        Me.lblPasswordProxy.Name = "lblPasswordProxy"
        Me.lblPasswordProxy.Size = New System.Drawing.Size(106, 17)
        Me.lblPasswordProxy.TabIndex = 108
        Me.lblPasswordProxy.Text = "Password Proxy"
        '
        'txtUserProxy
        '
        Me.txtUserProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserProxy.Location = New System.Drawing.Point(6, 204)
        Me.txtUserProxy.Name = "txtUserProxy"
        Me.txtUserProxy.Size = New System.Drawing.Size(311, 23)
        Me.txtUserProxy.TabIndex = 105
        '
        'lblUserProxy
        '
        Me.lblUserProxy.AutoSize = True
        Me.lblUserProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserProxy.Location = New System.Drawing.Point(4, 183)
        Me.lblUserProxy.Name = "lblUserProxy"
        Me.lblUserProxy.Size = New System.Drawing.Size(70, 17)
        Me.lblUserProxy.TabIndex = 106
        Me.lblUserProxy.Text = "User Proxy"
        '
        'txtUrlProxy
        '
        Me.txtUrlProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrlProxy.Location = New System.Drawing.Point(6, 156)
        Me.txtUrlProxy.Name = "txtUrlProxy"
        Me.txtUrlProxy.Size = New System.Drawing.Size(221, 23)
        Me.txtUrlProxy.TabIndex = 103
        '
        'lblUrlProxy
        '
        Me.lblUrlProxy.AutoSize = True
        Me.lblUrlProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUrlProxy.Location = New System.Drawing.Point(4, 136)
        Me.lblUrlProxy.Name = "lblUrlProxy"
        Me.lblUrlProxy.Size = New System.Drawing.Size(60, 17)
        Me.lblUrlProxy.TabIndex = 104
        Me.lblUrlProxy.Text = "Url Proxy"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblPortProxy
        '
        Me.lblPortProxy.AutoSize = True
        Me.lblPortProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortProxy.Location = New System.Drawing.Point(230, 136)
        Me.lblPortProxy.Name = "lblPortProxy"
        Me.lblPortProxy.Size = New System.Drawing.Size(71, 17)
        Me.lblPortProxy.TabIndex = 109
        Me.lblPortProxy.Text = "Port Proxy"
        '
        'txtPortProxy
        '
        Me.txtPortProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortProxy.Location = New System.Drawing.Point(233, 156)
        Me.txtPortProxy.Name = "txtPortProxy"
        Me.txtPortProxy.Size = New System.Drawing.Size(84, 23)
        Me.txtPortProxy.TabIndex = 110
        '
        'chkAbilitaProxy
        '
        Me.chkAbilitaProxy.AutoSize = True
        Me.chkAbilitaProxy.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAbilitaProxy.Location = New System.Drawing.Point(89, 106)
        Me.chkAbilitaProxy.Name = "chkAbilitaProxy"
        Me.chkAbilitaProxy.Size = New System.Drawing.Size(105, 21)
        Me.chkAbilitaProxy.TabIndex = 113
        Me.chkAbilitaProxy.Text = "Abilita Proxy"
        Me.chkAbilitaProxy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkAbilitaProxy.UseVisualStyleBackColor = True
        '
        'frmEditorFTP_Preferenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(324, 321)
        Me.Controls.Add(Me.chkAbilitaProxy)
        Me.Controls.Add(Me.txtPortProxy)
        Me.Controls.Add(Me.lblPortProxy)
        Me.Controls.Add(Me.txtPasswordProxy)
        Me.Controls.Add(Me.lblPasswordProxy)
        Me.Controls.Add(Me.txtUserProxy)
        Me.Controls.Add(Me.lblUserProxy)
        Me.Controls.Add(Me.txtUrlProxy)
        Me.Controls.Add(Me.lblUrlProxy)
        Me.Controls.Add(Me.cmdPath)
        Me.Controls.Add(Me.txtPathEditor)
        Me.Controls.Add(Me.lblPathEditor)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTesto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEditorFTP_Preferenze"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorFTP_Preferenze"
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents cmdPath As System.Windows.Forms.Button
    Friend WithEvents txtPathEditor As System.Windows.Forms.TextBox
    Friend WithEvents lblPathEditor As System.Windows.Forms.Label
    Friend WithEvents txtPasswordProxy As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordProxy As System.Windows.Forms.Label
    Friend WithEvents txtUserProxy As System.Windows.Forms.TextBox
    Friend WithEvents lblUserProxy As System.Windows.Forms.Label
    Friend WithEvents txtUrlProxy As System.Windows.Forms.TextBox
    Friend WithEvents lblUrlProxy As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblPortProxy As System.Windows.Forms.Label
    Friend WithEvents txtPortProxy As System.Windows.Forms.TextBox
    Friend WithEvents chkAbilitaProxy As System.Windows.Forms.CheckBox
End Class
