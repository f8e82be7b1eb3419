Imports System.Windows.Forms

Partial Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModifcaSatellite))
        Me.TreeListView1 = New BrightIdeasSoftware.TreeListView()
        Me.trwSatName = New BrightIdeasSoftware.OLVColumn()
        Me.trwSR = New BrightIdeasSoftware.OLVColumn()
        Me.trwPOL = New BrightIdeasSoftware.OLVColumn()
        Me.trwFEC = New BrightIdeasSoftware.OLVColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsMenuSatellite = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btAggiungiSat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAggiungiTP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btEliminaSat = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMenuTP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCancellaTP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectListView1 = New BrightIdeasSoftware.ObjectListView()
        Me.OlvGroup = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDescrizione = New BrightIdeasSoftware.OLVColumn()
        Me.OlvValore = New BrightIdeasSoftware.OLVColumn()
        Me.OlvordGroup = New BrightIdeasSoftware.OLVColumn()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblInfomessage = New System.Windows.Forms.Label()
        Me.btaggiungiSatellite = New System.Windows.Forms.Button()
        Me.gbaggiungiSatellite = New System.Windows.Forms.GroupBox()
        Me.lblinfoaggiungiSatellite = New System.Windows.Forms.Label()
        Me.btcreaSatellite = New System.Windows.Forms.Button()
        Me.gbcreaSatellite = New System.Windows.Forms.GroupBox()
        Me.lblinfocreaSatellite = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.TreeListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenuSatellite.SuspendLayout()
        Me.cmsMenuTP.SuspendLayout()
        CType(Me.ObjectListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlScelta.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbaggiungiSatellite.SuspendLayout()
        Me.gbcreaSatellite.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeListView1
        '
        Me.TreeListView1.AllColumns.Add(Me.trwSatName)
        Me.TreeListView1.AllColumns.Add(Me.trwSR)
        Me.TreeListView1.AllColumns.Add(Me.trwPOL)
        Me.TreeListView1.AllColumns.Add(Me.trwFEC)
        Me.TreeListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeListView1.BackColor = System.Drawing.Color.White
        Me.TreeListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.trwSatName, Me.trwSR, Me.trwPOL, Me.trwFEC})
        Me.TreeListView1.FullRowSelect = True
        Me.TreeListView1.Location = New System.Drawing.Point(0, 3)
        Me.TreeListView1.Name = "TreeListView1"
        Me.TreeListView1.OwnerDraw = True
        Me.TreeListView1.ShowGroups = False
        Me.TreeListView1.Size = New System.Drawing.Size(414, 334)
        Me.TreeListView1.SmallImageList = Me.ImageList1
        Me.TreeListView1.TabIndex = 65
        Me.TreeListView1.UseCompatibleStateImageBehavior = False
        Me.TreeListView1.View = System.Windows.Forms.View.Details
        Me.TreeListView1.VirtualMode = True
        '
        'trwSatName
        '
        Me.trwSatName.AspectName = "olvRoot"
        Me.trwSatName.MaximumWidth = 140
        Me.trwSatName.MinimumWidth = 140
        Me.trwSatName.Text = "Satellite"
        Me.trwSatName.Width = 140
        '
        'trwSR
        '
        Me.trwSR.AspectName = "symbol_rate"
        Me.trwSR.MaximumWidth = 70
        Me.trwSR.MinimumWidth = 70
        Me.trwSR.Text = "SR"
        Me.trwSR.Width = 70
        '
        'trwPOL
        '
        Me.trwPOL.AspectName = "polarization"
        Me.trwPOL.MaximumWidth = 30
        Me.trwPOL.MinimumWidth = 30
        Me.trwPOL.Text = "Pol"
        Me.trwPOL.Width = 30
        '
        'trwFEC
        '
        Me.trwFEC.AspectName = "fec_inner"
        Me.trwFEC.MaximumWidth = 40
        Me.trwFEC.MinimumWidth = 40
        Me.trwFEC.Text = "FEC"
        Me.trwFEC.Width = 40
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "TV")
        Me.ImageList1.Images.SetKeyName(1, "RADIO")
        Me.ImageList1.Images.SetKeyName(2, "SAT")
        Me.ImageList1.Images.SetKeyName(3, "TP")
        Me.ImageList1.Images.SetKeyName(4, "DTT")
        '
        'cmsMenuSatellite
        '
        Me.cmsMenuSatellite.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenuSatellite.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenuSatellite.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAggiungiSat, Me.ToolStripSeparator3, Me.btAggiungiTP, Me.ToolStripSeparator1, Me.btEliminaSat})
        Me.cmsMenuSatellite.Name = "ContextMenuStrip1"
        Me.cmsMenuSatellite.Size = New System.Drawing.Size(247, 94)
        '
        'btAggiungiSat
        '
        Me.btAggiungiSat.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAggiungiSat.Image = CType(resources.GetObject("btAggiungiSat.Image"), System.Drawing.Image)
        Me.btAggiungiSat.Name = "btAggiungiSat"
        Me.btAggiungiSat.Size = New System.Drawing.Size(246, 26)
        Me.btAggiungiSat.Text = "Aggiungi Satellite"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(243, 6)
        '
        'btAggiungiTP
        '
        Me.btAggiungiTP.Image = CType(resources.GetObject("btAggiungiTP.Image"), System.Drawing.Image)
        Me.btAggiungiTP.Name = "btAggiungiTP"
        Me.btAggiungiTP.Size = New System.Drawing.Size(246, 26)
        Me.btAggiungiTP.Text = "Aggiungi TP"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(243, 6)
        '
        'btEliminaSat
        '
        Me.btEliminaSat.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btEliminaSat.Image = CType(resources.GetObject("btEliminaSat.Image"), System.Drawing.Image)
        Me.btEliminaSat.Name = "btEliminaSat"
        Me.btEliminaSat.Size = New System.Drawing.Size(246, 26)
        Me.btEliminaSat.Text = "Elimina Satelliti selezionati"
        '
        'cmsMenuTP
        '
        Me.cmsMenuTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenuTP.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenuTP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.btCancellaTP})
        Me.cmsMenuTP.Name = "ContextMenuStrip1"
        Me.cmsMenuTP.Size = New System.Drawing.Size(214, 36)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'btCancellaTP
        '
        Me.btCancellaTP.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancellaTP.Image = CType(resources.GetObject("btCancellaTP.Image"), System.Drawing.Image)
        Me.btCancellaTP.Name = "btCancellaTP"
        Me.btCancellaTP.Size = New System.Drawing.Size(213, 26)
        Me.btCancellaTP.Text = "Elimina TP selezionati"
        '
        'ObjectListView1
        '
        Me.ObjectListView1.AllColumns.Add(Me.OlvGroup)
        Me.ObjectListView1.AllColumns.Add(Me.OlvDescrizione)
        Me.ObjectListView1.AllColumns.Add(Me.OlvValore)
        Me.ObjectListView1.AllColumns.Add(Me.OlvordGroup)
        Me.ObjectListView1.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.ObjectListView1.BackColor = System.Drawing.Color.White
        Me.ObjectListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ObjectListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvGroup, Me.OlvDescrizione, Me.OlvValore})
        Me.ObjectListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObjectListView1.GridLines = True
        Me.ObjectListView1.GroupImageList = Me.ImageList2
        Me.ObjectListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ObjectListView1.HideSelection = False
        Me.ObjectListView1.IsSearchOnSortColumn = False
        Me.ObjectListView1.Location = New System.Drawing.Point(0, 0)
        Me.ObjectListView1.MultiSelect = False
        Me.ObjectListView1.Name = "ObjectListView1"
        Me.ObjectListView1.ShowSortIndicators = False
        Me.ObjectListView1.Size = New System.Drawing.Size(297, 332)
        Me.ObjectListView1.SortGroupItemsByPrimaryColumn = False
        Me.ObjectListView1.TabIndex = 0
        Me.ObjectListView1.UseAlternatingBackColors = True
        Me.ObjectListView1.UseCellFormatEvents = True
        Me.ObjectListView1.UseCompatibleStateImageBehavior = False
        Me.ObjectListView1.View = System.Windows.Forms.View.Details
        '
        'OlvGroup
        '
        Me.OlvGroup.AspectName = "Gruppo"
        Me.OlvGroup.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvGroup.IsEditable = False
        Me.OlvGroup.IsVisible = False
        Me.OlvGroup.MaximumWidth = 0
        Me.OlvGroup.MinimumWidth = 0
        Me.OlvGroup.Width = 0
        '
        'OlvDescrizione
        '
        Me.OlvDescrizione.AspectName = "Descrizione"
        Me.OlvDescrizione.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvDescrizione.FillsFreeSpace = True
        Me.OlvDescrizione.IsEditable = False
        Me.OlvDescrizione.MaximumWidth = 120
        Me.OlvDescrizione.Sortable = False
        Me.OlvDescrizione.Width = 120
        '
        'OlvValore
        '
        Me.OlvValore.AspectName = "Valore"
        Me.OlvValore.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvValore.FillsFreeSpace = True
        Me.OlvValore.MaximumWidth = 160
        Me.OlvValore.MinimumWidth = 160
        Me.OlvValore.Sortable = False
        Me.OlvValore.Width = 160
        '
        'OlvordGroup
        '
        Me.OlvordGroup.AspectName = "ordGroup"
        Me.OlvordGroup.DisplayIndex = 3
        Me.OlvordGroup.IsVisible = False
        Me.OlvordGroup.MaximumWidth = 0
        Me.OlvordGroup.MinimumWidth = 0
        Me.OlvordGroup.Width = 0
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "info")
        Me.ImageList2.Images.SetKeyName(1, "1")
        Me.ImageList2.Images.SetKeyName(2, "canale radio")
        Me.ImageList2.Images.SetKeyName(3, "canale tv")
        Me.ImageList2.Images.SetKeyName(4, "2")
        Me.ImageList2.Images.SetKeyName(5, "3")
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfo.Location = New System.Drawing.Point(54, 19)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(205, 71)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlScelta
        '
        Me.pnlScelta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScelta.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Location = New System.Drawing.Point(433, 454)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(299, 45)
        Me.pnlScelta.TabIndex = 70
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(205, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.gbaggiungiSatellite)
        Me.Panel2.Controls.Add(Me.gbcreaSatellite)
        Me.Panel2.Controls.Add(Me.TreeListView1)
        Me.Panel2.Location = New System.Drawing.Point(8, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(417, 496)
        Me.Panel2.TabIndex = 73
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblInfomessage)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 338)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Size = New System.Drawing.Size(409, 62)
        Me.GroupBox4.TabIndex = 103
        Me.GroupBox4.TabStop = False
        '
        'lblInfomessage
        '
        Me.lblInfomessage.BackColor = System.Drawing.Color.Transparent
        Me.lblInfomessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfomessage.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfomessage.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblInfomessage.Image = CType(resources.GetObject("lblInfomessage.Image"), System.Drawing.Image)
        Me.lblInfomessage.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblInfomessage.Location = New System.Drawing.Point(0, 16)
        Me.lblInfomessage.Name = "lblInfomessage"
        Me.lblInfomessage.Size = New System.Drawing.Size(409, 46)
        Me.lblInfomessage.TabIndex = 66
        Me.lblInfomessage.Text = "Label1"
        Me.lblInfomessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btaggiungiSatellite
        '
        Me.btaggiungiSatellite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btaggiungiSatellite.AutoSize = True
        Me.btaggiungiSatellite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btaggiungiSatellite.FlatAppearance.BorderSize = 0
        Me.btaggiungiSatellite.Image = CType(resources.GetObject("btaggiungiSatellite.Image"), System.Drawing.Image)
        Me.btaggiungiSatellite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btaggiungiSatellite.Location = New System.Drawing.Point(0, 0)
        Me.btaggiungiSatellite.Name = "btaggiungiSatellite"
        Me.btaggiungiSatellite.Size = New System.Drawing.Size(26, 26)
        Me.btaggiungiSatellite.TabIndex = 101
        Me.btaggiungiSatellite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btaggiungiSatellite.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btaggiungiSatellite.UseVisualStyleBackColor = True
        '
        'gbaggiungiSatellite
        '
        Me.gbaggiungiSatellite.Controls.Add(Me.btaggiungiSatellite)
        Me.gbaggiungiSatellite.Controls.Add(Me.lblinfoaggiungiSatellite)
        Me.gbaggiungiSatellite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbaggiungiSatellite.Location = New System.Drawing.Point(210, 406)
        Me.gbaggiungiSatellite.Name = "gbaggiungiSatellite"
        Me.gbaggiungiSatellite.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbaggiungiSatellite.Size = New System.Drawing.Size(199, 86)
        Me.gbaggiungiSatellite.TabIndex = 102
        Me.gbaggiungiSatellite.TabStop = False
        Me.gbaggiungiSatellite.Text = "Aggiungi"
        '
        'lblinfoaggiungiSatellite
        '
        Me.lblinfoaggiungiSatellite.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfoaggiungiSatellite.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblinfoaggiungiSatellite.Location = New System.Drawing.Point(6, 17)
        Me.lblinfoaggiungiSatellite.Name = "lblinfoaggiungiSatellite"
        Me.lblinfoaggiungiSatellite.Size = New System.Drawing.Size(187, 65)
        Me.lblinfoaggiungiSatellite.TabIndex = 0
        Me.lblinfoaggiungiSatellite.Text = "aggiungere tutti i trasponders mancanti nella lista satellite, ma trovati nella lista dei canali corrente"
        '
        'btcreaSatellite
        '
        Me.btcreaSatellite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btcreaSatellite.AutoSize = True
        Me.btcreaSatellite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btcreaSatellite.FlatAppearance.BorderSize = 0
        Me.btcreaSatellite.Image = CType(resources.GetObject("btcreaSatellite.Image"), System.Drawing.Image)
        Me.btcreaSatellite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btcreaSatellite.Location = New System.Drawing.Point(0, 0)
        Me.btcreaSatellite.Name = "btcreaSatellite"
        Me.btcreaSatellite.Size = New System.Drawing.Size(26, 26)
        Me.btcreaSatellite.TabIndex = 2
        Me.btcreaSatellite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btcreaSatellite.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btcreaSatellite.UseVisualStyleBackColor = True
        '
        'gbcreaSatellite
        '
        Me.gbcreaSatellite.Controls.Add(Me.btcreaSatellite)
        Me.gbcreaSatellite.Controls.Add(Me.lblinfocreaSatellite)
        Me.gbcreaSatellite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbcreaSatellite.Location = New System.Drawing.Point(5, 406)
        Me.gbcreaSatellite.Name = "gbcreaSatellite"
        Me.gbcreaSatellite.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbcreaSatellite.Size = New System.Drawing.Size(199, 86)
        Me.gbcreaSatellite.TabIndex = 100
        Me.gbcreaSatellite.TabStop = False
        Me.gbcreaSatellite.Text = "Crea"
        '
        'lblinfocreaSatellite
        '
        Me.lblinfocreaSatellite.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfocreaSatellite.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblinfocreaSatellite.Location = New System.Drawing.Point(6, 23)
        Me.lblinfocreaSatellite.Name = "lblinfocreaSatellite"
        Me.lblinfocreaSatellite.Size = New System.Drawing.Size(187, 57)
        Me.lblinfocreaSatellite.TabIndex = 0
        Me.lblinfocreaSatellite.Text = "Crea elenco satelliti, utilizzando l'elenco dei canali corrente"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.ObjectListView1)
        Me.Panel4.Location = New System.Drawing.Point(433, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(299, 334)
        Me.Panel4.TabIndex = 74
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(42, 75)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'btSalva
        '
        Me.btSalva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSalva.AutoSize = True
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.FlatAppearance.BorderSize = 0
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(265, 27)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(30, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.pnlScelta)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Location = New System.Drawing.Point(5, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(738, 509)
        Me.Panel1.TabIndex = 76
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btSalva)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.lblInfo)
        Me.GroupBox3.Location = New System.Drawing.Point(431, 340)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(301, 106)
        Me.GroupBox3.TabIndex = 76
        Me.GroupBox3.TabStop = False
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
        Me.bt_close.Location = New System.Drawing.Point(713, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 97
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
        Me.lblTesto.Size = New System.Drawing.Size(742, 49)
        Me.lblTesto.TabIndex = 96
        Me.lblTesto.Text = "Modifica satellite"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Orange
        Me.Panel3.Location = New System.Drawing.Point(1, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(742, 5)
        Me.Panel3.TabIndex = 95
        '
        'frmModifcaSatellite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(744, 574)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModifcaSatellite"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifica Satellite"
        CType(Me.TreeListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenuSatellite.ResumeLayout(False)
        Me.cmsMenuTP.ResumeLayout(False)
        CType(Me.ObjectListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbaggiungiSatellite.ResumeLayout(False)
        Me.gbaggiungiSatellite.PerformLayout()
        Me.gbcreaSatellite.ResumeLayout(False)
        Me.gbcreaSatellite.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
