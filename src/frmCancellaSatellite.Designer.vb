<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancellaSatellite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCancellaSatellite))
        Me.lvSatelliti = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsOperazioniSat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsOperazioniSat_Select_tutti_sat = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsOperazioniSat_deSelect_tutti_sat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsOperazioniSat_Inverte_tutti_sat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmsOperazioniSat.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvSatelliti
        '
        Me.lvSatelliti.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvSatelliti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSatelliti.BackColor = System.Drawing.Color.White
        Me.lvSatelliti.CheckBoxes = True
        Me.lvSatelliti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvSatelliti.ContextMenuStrip = Me.cmsOperazioniSat
        Me.lvSatelliti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvSatelliti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvSatelliti.Location = New System.Drawing.Point(10, 63)
        Me.lvSatelliti.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lvSatelliti.MultiSelect = False
        Me.lvSatelliti.Name = "lvSatelliti"
        Me.lvSatelliti.ShowGroups = False
        Me.lvSatelliti.Size = New System.Drawing.Size(319, 263)
        Me.lvSatelliti.TabIndex = 3
        Me.lvSatelliti.UseCompatibleStateImageBehavior = False
        Me.lvSatelliti.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 250
        '
        'cmsOperazioniSat
        '
        Me.cmsOperazioniSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsOperazioniSat.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsOperazioniSat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsOperazioniSat_Select_tutti_sat, Me.cmsOperazioniSat_deSelect_tutti_sat, Me.ToolStripSeparator9, Me.cmsOperazioniSat_Inverte_tutti_sat, Me.ToolStripSeparator8})
        Me.cmsOperazioniSat.Name = "cmsListaPreferiti"
        Me.cmsOperazioniSat.Size = New System.Drawing.Size(217, 94)
        '
        'cmsOperazioniSat_Select_tutti_sat
        '
        Me.cmsOperazioniSat_Select_tutti_sat.Image = CType(resources.GetObject("cmsOperazioniSat_Select_tutti_sat.Image"), System.Drawing.Image)
        Me.cmsOperazioniSat_Select_tutti_sat.Name = "cmsOperazioniSat_Select_tutti_sat"
        Me.cmsOperazioniSat_Select_tutti_sat.Size = New System.Drawing.Size(216, 26)
        Me.cmsOperazioniSat_Select_tutti_sat.Tag = "ON"
        Me.cmsOperazioniSat_Select_tutti_sat.Text = "Seleziona tutti i satelliti"
        '
        'cmsOperazioniSat_deSelect_tutti_sat
        '
        Me.cmsOperazioniSat_deSelect_tutti_sat.Image = CType(resources.GetObject("cmsOperazioniSat_deSelect_tutti_sat.Image"), System.Drawing.Image)
        Me.cmsOperazioniSat_deSelect_tutti_sat.Name = "cmsOperazioniSat_deSelect_tutti_sat"
        Me.cmsOperazioniSat_deSelect_tutti_sat.Size = New System.Drawing.Size(216, 26)
        Me.cmsOperazioniSat_deSelect_tutti_sat.Tag = "OFF"
        Me.cmsOperazioniSat_deSelect_tutti_sat.Text = "Deseleziona tutti i satelliti"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(213, 6)
        '
        'cmsOperazioniSat_Inverte_tutti_sat
        '
        Me.cmsOperazioniSat_Inverte_tutti_sat.Image = CType(resources.GetObject("cmsOperazioniSat_Inverte_tutti_sat.Image"), System.Drawing.Image)
        Me.cmsOperazioniSat_Inverte_tutti_sat.Name = "cmsOperazioniSat_Inverte_tutti_sat"
        Me.cmsOperazioniSat_Inverte_tutti_sat.Size = New System.Drawing.Size(216, 26)
        Me.cmsOperazioniSat_Inverte_tutti_sat.Tag = "INV"
        Me.cmsOperazioniSat_Inverte_tutti_sat.Text = "Inverti selezione"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(213, 6)
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btSalva)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Location = New System.Drawing.Point(1, 331)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(339, 50)
        Me.pnlScelta.TabIndex = 58
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(245, 10)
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
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(138, 10)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(101, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "Cancella"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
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
        Me.bt_close.Location = New System.Drawing.Point(310, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 67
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
        Me.lblTesto.Size = New System.Drawing.Size(339, 49)
        Me.lblTesto.TabIndex = 66
        Me.lblTesto.Text = "Cancella satellite"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(339, 5)
        Me.Panel2.TabIndex = 65
        '
        'frmCancellaSatellite
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(341, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.lvSatelliti)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCancellaSatellite"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.cmsOperazioniSat.ResumeLayout(False)
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvSatelliti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents cmsOperazioniSat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsOperazioniSat_Select_tutti_sat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsOperazioniSat_deSelect_tutti_sat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsOperazioniSat_Inverte_tutti_sat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
