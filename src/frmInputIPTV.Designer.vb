<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputIPTV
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputIPTV))
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btApplica = New System.Windows.Forms.Button()
        Me.lblNomeCanale = New System.Windows.Forms.Label()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.rbTV = New System.Windows.Forms.RadioButton()
        Me.rbRadio = New System.Windows.Forms.RadioButton()
        Me.txtNomeCanaleIPTV = New System.Windows.Forms.TextBox()
        Me.txtURLiptv = New System.Windows.Forms.TextBox()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlScelta.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btApplica)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlScelta.Location = New System.Drawing.Point(1, 180)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(548, 48)
        Me.pnlScelta.TabIndex = 57
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(454, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'btApplica
        '
        Me.btApplica.AutoSize = True
        Me.btApplica.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btApplica.FlatAppearance.BorderSize = 0
        Me.btApplica.Image = CType(resources.GetObject("btApplica.Image"), System.Drawing.Image)
        Me.btApplica.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btApplica.Location = New System.Drawing.Point(356, 10)
        Me.btApplica.Name = "btApplica"
        Me.btApplica.Size = New System.Drawing.Size(92, 30)
        Me.btApplica.TabIndex = 1
        Me.btApplica.Text = "Applica"
        Me.btApplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btApplica.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btApplica.UseVisualStyleBackColor = True
        '
        'lblNomeCanale
        '
        Me.lblNomeCanale.AutoSize = True
        Me.lblNomeCanale.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCanale.Location = New System.Drawing.Point(16, 72)
        Me.lblNomeCanale.Name = "lblNomeCanale"
        Me.lblNomeCanale.Size = New System.Drawing.Size(97, 17)
        Me.lblNomeCanale.TabIndex = 59
        Me.lblNomeCanale.Text = "Nome canale"
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL.Location = New System.Drawing.Point(16, 103)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(30, 17)
        Me.lblURL.TabIndex = 60
        Me.lblURL.Text = "URL"
        '
        'rbTV
        '
        Me.rbTV.AutoSize = True
        Me.rbTV.Checked = True
        Me.rbTV.Location = New System.Drawing.Point(474, 68)
        Me.rbTV.Name = "rbTV"
        Me.rbTV.Size = New System.Drawing.Size(40, 21)
        Me.rbTV.TabIndex = 61
        Me.rbTV.TabStop = True
        Me.rbTV.Text = "TV"
        Me.rbTV.UseVisualStyleBackColor = True
        '
        'rbRadio
        '
        Me.rbRadio.AutoSize = True
        Me.rbRadio.Location = New System.Drawing.Point(474, 103)
        Me.rbRadio.Name = "rbRadio"
        Me.rbRadio.Size = New System.Drawing.Size(64, 21)
        Me.rbRadio.TabIndex = 62
        Me.rbRadio.Text = "Radio"
        Me.rbRadio.UseVisualStyleBackColor = True
        '
        'txtNomeCanaleIPTV
        '
        Me.txtNomeCanaleIPTV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomeCanaleIPTV.Location = New System.Drawing.Point(117, 69)
        Me.txtNomeCanaleIPTV.Name = "txtNomeCanaleIPTV"
        Me.txtNomeCanaleIPTV.Size = New System.Drawing.Size(336, 23)
        Me.txtNomeCanaleIPTV.TabIndex = 63
        '
        'txtURLiptv
        '
        Me.txtURLiptv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtURLiptv.Location = New System.Drawing.Point(117, 103)
        Me.txtURLiptv.Multiline = True
        Me.txtURLiptv.Name = "txtURLiptv"
        Me.txtURLiptv.Size = New System.Drawing.Size(336, 58)
        Me.txtURLiptv.TabIndex = 64
        '
        'bt_close
        '
        Me.bt_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_close.ForeColor = System.Drawing.Color.White
        Me.bt_close.Location = New System.Drawing.Point(519, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 73
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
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
        Me.lblTesto.Size = New System.Drawing.Size(548, 49)
        Me.lblTesto.TabIndex = 72
        Me.lblTesto.Text = "Input IPTV"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(548, 5)
        Me.Panel2.TabIndex = 71
        '
        'frmInputIPTV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(550, 229)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbRadio)
        Me.Controls.Add(Me.rbTV)
        Me.Controls.Add(Me.txtURLiptv)
        Me.Controls.Add(Me.lblNomeCanale)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.txtNomeCanaleIPTV)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlScelta)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputIPTV"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportIPTV"
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btApplica As System.Windows.Forms.Button
    Friend WithEvents lblNomeCanale As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents rbTV As System.Windows.Forms.RadioButton
    Friend WithEvents rbRadio As System.Windows.Forms.RadioButton
    Friend WithEvents txtNomeCanaleIPTV As System.Windows.Forms.TextBox
    Friend WithEvents txtURLiptv As System.Windows.Forms.TextBox
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
