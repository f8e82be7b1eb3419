<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatistiche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatistiche))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.ObjectListView1 = New BrightIdeasSoftware.ObjectListView()
        Me.OlvNomeSatellite = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_canaleTV = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_CanaleTVcod = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_CanaleTVHD = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_CanaleRADIO = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_canaleRADIOcod = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_Canale4K = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTot_canale = New BrightIdeasSoftware.OLVColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        CType(Me.ObjectListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.btChiudi)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(1, 397)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(7)
        Me.Panel5.Size = New System.Drawing.Size(931, 43)
        Me.Panel5.TabIndex = 82
        '
        'btChiudi
        '
        Me.btChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(837, 3)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'ObjectListView1
        '
        Me.ObjectListView1.AllColumns.Add(Me.OlvNomeSatellite)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_canaleTV)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_CanaleTVcod)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_CanaleTVHD)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_CanaleRADIO)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_canaleRADIOcod)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_Canale4K)
        Me.ObjectListView1.AllColumns.Add(Me.OlvTot_canale)
        Me.ObjectListView1.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.ObjectListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvNomeSatellite, Me.OlvTot_canaleTV, Me.OlvTot_CanaleTVcod, Me.OlvTot_CanaleTVHD, Me.OlvTot_CanaleRADIO, Me.OlvTot_canaleRADIOcod, Me.OlvTot_Canale4K, Me.OlvTot_canale})
        Me.ObjectListView1.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObjectListView1.FullRowSelect = True
        Me.ObjectListView1.GridLines = True
        Me.ObjectListView1.GroupImageList = Me.ImageList1
        Me.ObjectListView1.HasCollapsibleGroups = False
        Me.ObjectListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ObjectListView1.HeaderWordWrap = True
        Me.ObjectListView1.Location = New System.Drawing.Point(6, 69)
        Me.ObjectListView1.Name = "ObjectListView1"
        Me.ObjectListView1.ShowGroups = False
        Me.ObjectListView1.Size = New System.Drawing.Size(916, 320)
        Me.ObjectListView1.SmallImageList = Me.ImageList1
        Me.ObjectListView1.SortGroupItemsByPrimaryColumn = False
        Me.ObjectListView1.TabIndex = 81
        Me.ObjectListView1.UseAlternatingBackColors = True
        Me.ObjectListView1.UseCompatibleStateImageBehavior = False
        Me.ObjectListView1.View = System.Windows.Forms.View.Details
        '
        'OlvNomeSatellite
        '
        Me.OlvNomeSatellite.AspectName = "NomeSatellite"
        Me.OlvNomeSatellite.Groupable = False
        Me.OlvNomeSatellite.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvNomeSatellite.IsEditable = False
        Me.OlvNomeSatellite.MaximumWidth = 200
        Me.OlvNomeSatellite.MinimumWidth = 200
        Me.OlvNomeSatellite.Text = "Satellite"
        Me.OlvNomeSatellite.Width = 200
        '
        'OlvTot_canaleTV
        '
        Me.OlvTot_canaleTV.AspectName = "tot_canaleTV"
        Me.OlvTot_canaleTV.Groupable = False
        Me.OlvTot_canaleTV.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canaleTV.IsEditable = False
        Me.OlvTot_canaleTV.MaximumWidth = 100
        Me.OlvTot_canaleTV.MinimumWidth = 100
        Me.OlvTot_canaleTV.Sortable = False
        Me.OlvTot_canaleTV.Text = "canali TV"
        Me.OlvTot_canaleTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canaleTV.Width = 100
        '
        'OlvTot_CanaleTVcod
        '
        Me.OlvTot_CanaleTVcod.AspectName = "tot_canaleTVcod"
        Me.OlvTot_CanaleTVcod.Groupable = False
        Me.OlvTot_CanaleTVcod.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleTVcod.IsEditable = False
        Me.OlvTot_CanaleTVcod.MaximumWidth = 100
        Me.OlvTot_CanaleTVcod.MinimumWidth = 100
        Me.OlvTot_CanaleTVcod.Sortable = False
        Me.OlvTot_CanaleTVcod.Text = "canali TV codif"
        Me.OlvTot_CanaleTVcod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleTVcod.Width = 100
        '
        'OlvTot_CanaleTVHD
        '
        Me.OlvTot_CanaleTVHD.AspectName = "tot_canaleTVhd"
        Me.OlvTot_CanaleTVHD.Groupable = False
        Me.OlvTot_CanaleTVHD.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleTVHD.IsEditable = False
        Me.OlvTot_CanaleTVHD.MaximumWidth = 100
        Me.OlvTot_CanaleTVHD.MinimumWidth = 100
        Me.OlvTot_CanaleTVHD.Sortable = False
        Me.OlvTot_CanaleTVHD.Text = "canali TV HD"
        Me.OlvTot_CanaleTVHD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleTVHD.Width = 100
        '
        'OlvTot_CanaleRADIO
        '
        Me.OlvTot_CanaleRADIO.AspectName = "tot_canaleRADIO"
        Me.OlvTot_CanaleRADIO.Groupable = False
        Me.OlvTot_CanaleRADIO.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleRADIO.IsEditable = False
        Me.OlvTot_CanaleRADIO.MaximumWidth = 100
        Me.OlvTot_CanaleRADIO.MinimumWidth = 100
        Me.OlvTot_CanaleRADIO.Sortable = False
        Me.OlvTot_CanaleRADIO.Text = "canali RADIO"
        Me.OlvTot_CanaleRADIO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_CanaleRADIO.Width = 100
        '
        'OlvTot_canaleRADIOcod
        '
        Me.OlvTot_canaleRADIOcod.AspectName = "tot_canaleRADIOcod"
        Me.OlvTot_canaleRADIOcod.Groupable = False
        Me.OlvTot_canaleRADIOcod.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canaleRADIOcod.IsEditable = False
        Me.OlvTot_canaleRADIOcod.MaximumWidth = 100
        Me.OlvTot_canaleRADIOcod.MinimumWidth = 100
        Me.OlvTot_canaleRADIOcod.Sortable = False
        Me.OlvTot_canaleRADIOcod.Text = "canali RADIO codif."
        Me.OlvTot_canaleRADIOcod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canaleRADIOcod.Width = 100
        '
        'OlvTot_Canale4K
        '
        Me.OlvTot_Canale4K.AspectName = "tot_canaleTV4k"
        Me.OlvTot_Canale4K.Groupable = False
        Me.OlvTot_Canale4K.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_Canale4K.IsEditable = False
        Me.OlvTot_Canale4K.MaximumWidth = 100
        Me.OlvTot_Canale4K.MinimumWidth = 100
        Me.OlvTot_Canale4K.Sortable = False
        Me.OlvTot_Canale4K.Text = "canali UHD"
        Me.OlvTot_Canale4K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_Canale4K.Width = 100
        '
        'OlvTot_canale
        '
        Me.OlvTot_canale.AspectName = "tot_canale"
        Me.OlvTot_canale.FillsFreeSpace = True
        Me.OlvTot_canale.Groupable = False
        Me.OlvTot_canale.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canale.IsEditable = False
        Me.OlvTot_canale.Sortable = False
        Me.OlvTot_canale.Text = "Totali"
        Me.OlvTot_canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTot_canale.Width = 100
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "TV")
        Me.ImageList1.Images.SetKeyName(1, "RADIO")
        Me.ImageList1.Images.SetKeyName(2, "SAT")
        Me.ImageList1.Images.SetKeyName(3, "TP")
        Me.ImageList1.Images.SetKeyName(4, "DDT")
        Me.ImageList1.Images.SetKeyName(5, "IPTV")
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
        Me.lblTesto.Size = New System.Drawing.Size(931, 56)
        Me.lblTesto.TabIndex = 84
        Me.lblTesto.Text = "Statistiche"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(-3, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(940, 6)
        Me.Panel2.TabIndex = 83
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
        Me.bt_close.Location = New System.Drawing.Point(894, 5)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(34, 34)
        Me.bt_close.TabIndex = 85
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'frmStatistiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(933, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ObjectListView1)
        Me.Controls.Add(Me.Panel5)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatistiche"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistiche dati"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.ObjectListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents ObjectListView1 As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvNomeSatellite As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_canaleTV As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_CanaleTVcod As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OlvTot_CanaleTVHD As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_CanaleRADIO As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_canaleRADIOcod As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_Canale4K As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTot_canale As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bt_close As System.Windows.Forms.Button
End Class
