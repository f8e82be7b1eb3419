<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportIPTV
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportIPTV))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsSelezionaElementi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeselezionaElementi = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btApplica = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btDownload = New System.Windows.Forms.Button()
        Me.olvListaCanaliIPTV = New BrightIdeasSoftware.ObjectListView()
        Me.OlvNomeIPTV = New BrightIdeasSoftware.OLVColumn()
        Me.OlvURLIPTV = New BrightIdeasSoftware.OLVColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPasswordIPTV = New System.Windows.Forms.TextBox()
        Me.txtUserIPTV = New System.Windows.Forms.TextBox()
        Me.chkCredenziali = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        CType(Me.olvListaCanaliIPTV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsSelezionaElementi, Me.cmsDeselezionaElementi})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(233, 56)
        '
        'cmsSelezionaElementi
        '
        Me.cmsSelezionaElementi.Image = CType(resources.GetObject("cmsSelezionaElementi.Image"), System.Drawing.Image)
        Me.cmsSelezionaElementi.Name = "cmsSelezionaElementi"
        Me.cmsSelezionaElementi.Size = New System.Drawing.Size(232, 26)
        Me.cmsSelezionaElementi.Text = "Seleziona tutti i canali IPTV"
        '
        'cmsDeselezionaElementi
        '
        Me.cmsDeselezionaElementi.Image = CType(resources.GetObject("cmsDeselezionaElementi.Image"), System.Drawing.Image)
        Me.cmsDeselezionaElementi.Name = "cmsDeselezionaElementi"
        Me.cmsDeselezionaElementi.Size = New System.Drawing.Size(232, 26)
        Me.cmsDeselezionaElementi.Text = "Deselziona tutti i canali IPTV"
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btApplica)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlScelta.Location = New System.Drawing.Point(1, 459)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(704, 49)
        Me.pnlScelta.TabIndex = 57
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(610, 10)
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
        Me.btApplica.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btApplica.Image = CType(resources.GetObject("btApplica.Image"), System.Drawing.Image)
        Me.btApplica.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btApplica.Location = New System.Drawing.Point(512, 10)
        Me.btApplica.Name = "btApplica"
        Me.btApplica.Size = New System.Drawing.Size(92, 30)
        Me.btApplica.TabIndex = 1
        Me.btApplica.Text = "Applica"
        Me.btApplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btApplica.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btApplica.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(11, 68)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(233, 17)
        Me.lblInfo.TabIndex = 59
        Me.lblInfo.Text = "Selezionale il file m3u da importare"
        '
        'btDownload
        '
        Me.btDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btDownload.AutoSize = True
        Me.btDownload.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btDownload.FlatAppearance.BorderSize = 0
        Me.btDownload.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDownload.Image = CType(resources.GetObject("btDownload.Image"), System.Drawing.Image)
        Me.btDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDownload.Location = New System.Drawing.Point(570, 55)
        Me.btDownload.Name = "btDownload"
        Me.btDownload.Size = New System.Drawing.Size(111, 30)
        Me.btDownload.TabIndex = 58
        Me.btDownload.Text = "Download"
        Me.btDownload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btDownload.UseVisualStyleBackColor = True
        '
        'olvListaCanaliIPTV
        '
        Me.olvListaCanaliIPTV.AllColumns.Add(Me.OlvNomeIPTV)
        Me.olvListaCanaliIPTV.AllColumns.Add(Me.OlvURLIPTV)
        Me.olvListaCanaliIPTV.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaCanaliIPTV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvListaCanaliIPTV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvNomeIPTV, Me.OlvURLIPTV})
        Me.olvListaCanaliIPTV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.olvListaCanaliIPTV.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvListaCanaliIPTV.FullRowSelect = True
        Me.olvListaCanaliIPTV.GridLines = True
        Me.olvListaCanaliIPTV.Location = New System.Drawing.Point(14, 91)
        Me.olvListaCanaliIPTV.Name = "olvListaCanaliIPTV"
        Me.olvListaCanaliIPTV.Size = New System.Drawing.Size(667, 292)
        Me.olvListaCanaliIPTV.TabIndex = 99
        Me.olvListaCanaliIPTV.UseAlternatingBackColors = True
        Me.olvListaCanaliIPTV.UseCompatibleStateImageBehavior = False
        Me.olvListaCanaliIPTV.View = System.Windows.Forms.View.Details
        '
        'OlvNomeIPTV
        '
        Me.OlvNomeIPTV.AspectName = "nomeCanaleIPTV"
        Me.OlvNomeIPTV.MaximumWidth = 200
        Me.OlvNomeIPTV.MinimumWidth = 200
        Me.OlvNomeIPTV.Text = "Nome"
        Me.OlvNomeIPTV.Width = 200
        '
        'OlvURLIPTV
        '
        Me.OlvURLIPTV.AspectName = "URLCanaleIPTV"
        Me.OlvURLIPTV.FillsFreeSpace = True
        Me.OlvURLIPTV.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvURLIPTV.Text = "URL"
        Me.OlvURLIPTV.Width = 25
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtPasswordIPTV)
        Me.Panel1.Controls.Add(Me.txtUserIPTV)
        Me.Panel1.Controls.Add(Me.chkCredenziali)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.btDownload)
        Me.Panel1.Controls.Add(Me.olvListaCanaliIPTV)
        Me.Panel1.Location = New System.Drawing.Point(5, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 398)
        Me.Panel1.TabIndex = 100
        '
        'txtPasswordIPTV
        '
        Me.txtPasswordIPTV.Location = New System.Drawing.Point(307, 33)
        Me.txtPasswordIPTV.Name = "txtPasswordIPTV"
        Me.txtPasswordIPTV.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordIPTV.Size = New System.Drawing.Size(177, 23)
        Me.txtPasswordIPTV.TabIndex = 104
        '
        'txtUserIPTV
        '
        Me.txtUserIPTV.Location = New System.Drawing.Point(307, 7)
        Me.txtUserIPTV.Name = "txtUserIPTV"
        Me.txtUserIPTV.Size = New System.Drawing.Size(177, 23)
        Me.txtUserIPTV.TabIndex = 103
        '
        'chkCredenziali
        '
        Me.chkCredenziali.Location = New System.Drawing.Point(14, 7)
        Me.chkCredenziali.Name = "chkCredenziali"
        Me.chkCredenziali.Size = New System.Drawing.Size(215, 43)
        Me.chkCredenziali.TabIndex = 102
        Me.chkCredenziali.Text = "Inserire credenziali di accesso"
        Me.chkCredenziali.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(230, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "password"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 17)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "username"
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
        Me.bt_close.Location = New System.Drawing.Point(675, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 103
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
        Me.lblTesto.Size = New System.Drawing.Size(704, 49)
        Me.lblTesto.TabIndex = 102
        Me.lblTesto.Text = "Importa da internet"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Orange
        Me.Panel3.Location = New System.Drawing.Point(1, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(704, 5)
        Me.Panel3.TabIndex = 101
        '
        'frmImportIPTV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(706, 509)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlScelta)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportIPTV"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportIPTV"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        CType(Me.olvListaCanaliIPTV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents pnlScelta As FlowLayoutPanel
    Friend WithEvents btChiudi As Button
    Friend WithEvents btApplica As Button
    Friend WithEvents btDownload As Button
    Friend WithEvents lblInfo As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cmsSelezionaElementi As ToolStripMenuItem
    Friend WithEvents cmsDeselezionaElementi As ToolStripMenuItem
    Friend WithEvents olvListaCanaliIPTV As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvNomeIPTV As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvURLIPTV As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Panel1 As Panel
    Friend WithEvents bt_close As Button
    Friend WithEvents lblTesto As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtPasswordIPTV As TextBox
    Friend WithEvents txtUserIPTV As TextBox
    Friend WithEvents chkCredenziali As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
End Class
