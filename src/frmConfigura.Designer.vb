<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigura
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigura))
        Me.olvidSottoGruppo = New BrightIdeasSoftware.OLVColumn
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.olvProfili = New BrightIdeasSoftware.ObjectListView
        Me.OlvColumn1 = New BrightIdeasSoftware.OLVColumn
        Me.OlvColumn2 = New BrightIdeasSoftware.OLVColumn
        Me.cmsProfili = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsiProfilo_Aggiungi = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsiProfilo_Cancella = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmsiProfilo_Default = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel
        Me.btChiudi = New System.Windows.Forms.Button
        Me.btTestConnessione = New System.Windows.Forms.Button
        Me.olvProfiliSetting = New BrightIdeasSoftware.ObjectListView
        Me.OlvGroup = New BrightIdeasSoftware.OLVColumn
        Me.OlvDescrizione = New BrightIdeasSoftware.OLVColumn
        Me.OlvValore = New BrightIdeasSoftware.OLVColumn
        Me.OlvordGroup = New BrightIdeasSoftware.OLVColumn
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btSalva = New System.Windows.Forms.Button
        Me.lblInfomessage = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bt_close = New System.Windows.Forms.Button
        Me.lblTesto = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.olvProfili, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsProfili.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        CType(Me.olvProfiliSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'olvidSottoGruppo
        '
        Me.olvidSottoGruppo.AspectName = "idSottoGruppo"
        Me.olvidSottoGruppo.DisplayIndex = 1
        Me.olvidSottoGruppo.IsVisible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1")
        Me.ImageList1.Images.SetKeyName(1, "2")
        Me.ImageList1.Images.SetKeyName(2, "3")
        '
        'olvProfili
        '
        Me.olvProfili.AllColumns.Add(Me.OlvColumn1)
        Me.olvProfili.AllColumns.Add(Me.OlvColumn2)
        Me.olvProfili.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvColumn1})
        Me.olvProfili.ContextMenuStrip = Me.cmsProfili
        Me.olvProfili.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvProfili.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.olvProfili.Location = New System.Drawing.Point(6, 60)
        Me.olvProfili.MultiSelect = False
        Me.olvProfili.Name = "olvProfili"
        Me.olvProfili.ShowGroups = False
        Me.olvProfili.ShowSortIndicators = False
        Me.olvProfili.Size = New System.Drawing.Size(152, 279)
        Me.olvProfili.TabIndex = 0
        Me.olvProfili.UseCompatibleStateImageBehavior = False
        Me.olvProfili.View = System.Windows.Forms.View.Details
        '
        'OlvColumn1
        '
        Me.OlvColumn1.AspectName = "desProfilo"
        Me.OlvColumn1.FillsFreeSpace = True
        '
        'OlvColumn2
        '
        Me.OlvColumn2.AspectName = "idProfilo"
        Me.OlvColumn2.IsEditable = False
        Me.OlvColumn2.IsVisible = False
        '
        'cmsProfili
        '
        Me.cmsProfili.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsProfili.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsProfili.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiProfilo_Aggiungi, Me.cmsiProfilo_Cancella, Me.ToolStripSeparator1, Me.cmsiProfilo_Default})
        Me.cmsProfili.Name = "cmsProfili"
        Me.cmsProfili.Size = New System.Drawing.Size(188, 88)
        '
        'cmsiProfilo_Aggiungi
        '
        Me.cmsiProfilo_Aggiungi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsiProfilo_Aggiungi.Image = CType(resources.GetObject("cmsiProfilo_Aggiungi.Image"), System.Drawing.Image)
        Me.cmsiProfilo_Aggiungi.Name = "cmsiProfilo_Aggiungi"
        Me.cmsiProfilo_Aggiungi.Size = New System.Drawing.Size(187, 26)
        Me.cmsiProfilo_Aggiungi.Text = "Aggiungi profilo"
        '
        'cmsiProfilo_Cancella
        '
        Me.cmsiProfilo_Cancella.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsiProfilo_Cancella.Image = CType(resources.GetObject("cmsiProfilo_Cancella.Image"), System.Drawing.Image)
        Me.cmsiProfilo_Cancella.Name = "cmsiProfilo_Cancella"
        Me.cmsiProfilo_Cancella.Size = New System.Drawing.Size(187, 26)
        Me.cmsiProfilo_Cancella.Text = "Cancella profilo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'cmsiProfilo_Default
        '
        Me.cmsiProfilo_Default.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsiProfilo_Default.Image = CType(resources.GetObject("cmsiProfilo_Default.Image"), System.Drawing.Image)
        Me.cmsiProfilo_Default.Name = "cmsiProfilo_Default"
        Me.cmsiProfilo_Default.Size = New System.Drawing.Size(187, 26)
        Me.cmsiProfilo_Default.Text = "Profilo di Default"
        '
        'pnlScelta
        '
        Me.pnlScelta.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btTestConnessione)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Location = New System.Drawing.Point(162, 428)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(415, 54)
        Me.pnlScelta.TabIndex = 70
        '
        'btChiudi
        '
        Me.btChiudi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(321, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'btTestConnessione
        '
        Me.btTestConnessione.AutoSize = True
        Me.btTestConnessione.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btTestConnessione.Image = CType(resources.GetObject("btTestConnessione.Image"), System.Drawing.Image)
        Me.btTestConnessione.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btTestConnessione.Location = New System.Drawing.Point(163, 10)
        Me.btTestConnessione.Name = "btTestConnessione"
        Me.btTestConnessione.Size = New System.Drawing.Size(152, 30)
        Me.btTestConnessione.TabIndex = 1
        Me.btTestConnessione.Text = "Test  connessione"
        Me.btTestConnessione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTestConnessione.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btTestConnessione.UseVisualStyleBackColor = True
        '
        'olvProfiliSetting
        '
        Me.olvProfiliSetting.AllColumns.Add(Me.OlvGroup)
        Me.olvProfiliSetting.AllColumns.Add(Me.OlvDescrizione)
        Me.olvProfiliSetting.AllColumns.Add(Me.OlvValore)
        Me.olvProfiliSetting.AllColumns.Add(Me.OlvordGroup)
        Me.olvProfiliSetting.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvProfiliSetting.BackColor = System.Drawing.SystemColors.Window
        Me.olvProfiliSetting.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvGroup, Me.OlvDescrizione, Me.OlvValore})
        Me.olvProfiliSetting.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvProfiliSetting.GridLines = True
        Me.olvProfiliSetting.GroupImageList = Me.ImageList1
        Me.olvProfiliSetting.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.olvProfiliSetting.HideSelection = False
        Me.olvProfiliSetting.IsSearchOnSortColumn = False
        Me.olvProfiliSetting.Location = New System.Drawing.Point(168, 61)
        Me.olvProfiliSetting.MultiSelect = False
        Me.olvProfiliSetting.Name = "olvProfiliSetting"
        Me.olvProfiliSetting.ShowSortIndicators = False
        Me.olvProfiliSetting.Size = New System.Drawing.Size(399, 279)
        Me.olvProfiliSetting.SortGroupItemsByPrimaryColumn = False
        Me.olvProfiliSetting.TabIndex = 1
        Me.olvProfiliSetting.UseAlternatingBackColors = True
        Me.olvProfiliSetting.UseCellFormatEvents = True
        Me.olvProfiliSetting.UseCompatibleStateImageBehavior = False
        Me.olvProfiliSetting.View = System.Windows.Forms.View.Details
        '
        'OlvGroup
        '
        Me.OlvGroup.AspectName = "Gruppo"
        Me.OlvGroup.CellVerticalAlignment = CType(System.Drawing.StringAlignment.Center, System.Nullable(Of System.Drawing.StringAlignment))
        Me.OlvGroup.IsEditable = False
        Me.OlvGroup.IsVisible = False
        Me.OlvGroup.MaximumWidth = 0
        Me.OlvGroup.MinimumWidth = 0
        Me.OlvGroup.Width = 0
        '
        'OlvDescrizione
        '
        Me.OlvDescrizione.AspectName = "Descrizione"
        Me.OlvDescrizione.CellVerticalAlignment = CType(System.Drawing.StringAlignment.Center, System.Nullable(Of System.Drawing.StringAlignment))
        Me.OlvDescrizione.FillsFreeSpace = True
        Me.OlvDescrizione.IsEditable = False
        Me.OlvDescrizione.MaximumWidth = 200
        Me.OlvDescrizione.Sortable = False
        Me.OlvDescrizione.Width = 100
        '
        'OlvValore
        '
        Me.OlvValore.AspectName = "Valore"
        Me.OlvValore.CellVerticalAlignment = CType(System.Drawing.StringAlignment.Center, System.Nullable(Of System.Drawing.StringAlignment))
        Me.OlvValore.FillsFreeSpace = True
        Me.OlvValore.Sortable = False
        Me.OlvValore.Width = 100
        '
        'OlvordGroup
        '
        Me.OlvordGroup.AspectName = "ordGroup"
        Me.OlvordGroup.IsEditable = False
        Me.OlvordGroup.IsVisible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(162, 354)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'btSalva
        '
        Me.btSalva.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btSalva.AutoSize = True
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.FlatAppearance.BorderSize = 0
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(61, 3)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(77, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "Salva"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'lblInfomessage
        '
        Me.lblInfomessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfomessage.BackColor = System.Drawing.Color.Transparent
        Me.lblInfomessage.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfomessage.ForeColor = System.Drawing.Color.White
        Me.lblInfomessage.Image = CType(resources.GetObject("lblInfomessage.Image"), System.Drawing.Image)
        Me.lblInfomessage.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblInfomessage.Location = New System.Drawing.Point(6, 353)
        Me.lblInfomessage.Name = "lblInfomessage"
        Me.lblInfomessage.Size = New System.Drawing.Size(149, 99)
        Me.lblInfomessage.TabIndex = 67
        Me.lblInfomessage.Text = "Label1"
        Me.lblInfomessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(191, 79)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.bt_close.Location = New System.Drawing.Point(546, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 80
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(162, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(415, 49)
        Me.lblTesto.TabIndex = 79
        Me.lblTesto.Text = "Configura"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Orange
        Me.Panel3.Location = New System.Drawing.Point(162, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 5)
        Me.Panel3.TabIndex = 78
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel2.Controls.Add(Me.olvProfili)
        Me.Panel2.Controls.Add(Me.lblInfomessage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(161, 481)
        Me.Panel2.TabIndex = 81
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btSalva)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(425, 369)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(141, 41)
        Me.FlowLayoutPanel1.TabIndex = 82
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Location = New System.Drawing.Point(228, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 79)
        Me.Panel1.TabIndex = 83
        '
        'frmConfigura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(578, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.olvProfiliSetting)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigura"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Configura"
        CType(Me.olvProfili, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsProfili.ResumeLayout(False)
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        CType(Me.olvProfiliSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents olvidSottoGruppo As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents olvProfili As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvColumn1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn2 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvProfiliSetting As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDescrizione As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvValore As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvordGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents cmsProfili As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiProfilo_Aggiungi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiProfilo_Cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btTestConnessione As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiProfilo_Default As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblInfomessage As System.Windows.Forms.Label
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
