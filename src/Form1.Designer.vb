<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.btEdit = New System.Windows.Forms.Button()
        Me.btCancella = New System.Windows.Forms.Button()
        Me.OlvordGroup = New BrightIdeasSoftware.OLVColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btClose = New System.Windows.Forms.Button()
        Me.lbProfili = New System.Windows.Forms.ListBox()
        Me.olvProfiliSetting = New BrightIdeasSoftware.ObjectListView()
        Me.OlvGroup = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDescrizione = New BrightIdeasSoftware.OLVColumn()
        Me.OlvValore = New BrightIdeasSoftware.OLVColumn()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.olvProfiliSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btSalva)
        Me.FlowLayoutPanel1.Controls.Add(Me.btEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btCancella)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(30, 417)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(259, 45)
        Me.FlowLayoutPanel1.TabIndex = 15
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
        'OlvordGroup
        '
        Me.OlvordGroup.AspectName = "ordGroup"
        Me.OlvordGroup.IsVisible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1")
        Me.ImageList1.Images.SetKeyName(1, "2")
        Me.ImageList1.Images.SetKeyName(2, "3")
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btClose)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(30, 468)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(592, 36)
        Me.FlowLayoutPanel2.TabIndex = 14
        '
        'btClose
        '
        Me.btClose.AutoSize = True
        Me.btClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btClose.FlatAppearance.BorderSize = 0
        Me.btClose.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClose.Image = CType(resources.GetObject("btClose.Image"), System.Drawing.Image)
        Me.btClose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btClose.Location = New System.Drawing.Point(519, 3)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(70, 27)
        Me.btClose.TabIndex = 7
        Me.btClose.Text = "Close"
        Me.btClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btClose.UseVisualStyleBackColor = True
        '
        'lbProfili
        '
        Me.lbProfili.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbProfili.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProfili.FormattingEnabled = True
        Me.lbProfili.ItemHeight = 17
        Me.lbProfili.Location = New System.Drawing.Point(25, 52)
        Me.lbProfili.Name = "lbProfili"
        Me.lbProfili.Size = New System.Drawing.Size(264, 359)
        Me.lbProfili.TabIndex = 12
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
        Me.olvProfiliSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvProfiliSetting.GridLines = True
        Me.olvProfiliSetting.GroupImageList = Me.ImageList1
        Me.olvProfiliSetting.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.olvProfiliSetting.HideSelection = False
        Me.olvProfiliSetting.IsSearchOnSortColumn = False
        Me.olvProfiliSetting.Location = New System.Drawing.Point(298, 52)
        Me.olvProfiliSetting.MultiSelect = False
        Me.olvProfiliSetting.Name = "olvProfiliSetting"
        Me.olvProfiliSetting.ShowSortIndicators = False
        Me.olvProfiliSetting.Size = New System.Drawing.Size(324, 355)
        Me.olvProfiliSetting.SortGroupItemsByPrimaryColumn = False
        Me.olvProfiliSetting.TabIndex = 2
        Me.olvProfiliSetting.UseAlternatingBackColors = True
        Me.olvProfiliSetting.UseCellFormatEvents = True
        Me.olvProfiliSetting.UseCompatibleStateImageBehavior = False
        Me.olvProfiliSetting.View = System.Windows.Forms.View.Details
        '
        'OlvGroup
        '
        Me.OlvGroup.AspectName = "Gruppo"
        Me.OlvGroup.CellVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.OlvGroup.IsEditable = False
        Me.OlvGroup.IsVisible = False
        Me.OlvGroup.MaximumWidth = 0
        Me.OlvGroup.MinimumWidth = 0
        Me.OlvGroup.Width = 0
        '
        'OlvDescrizione
        '
        Me.OlvDescrizione.AspectName = "Descrizione"
        Me.OlvDescrizione.CellVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.OlvDescrizione.FillsFreeSpace = True
        Me.OlvDescrizione.IsEditable = False
        Me.OlvDescrizione.MaximumWidth = 200
        Me.OlvDescrizione.Sortable = False
        Me.OlvDescrizione.Width = 100
        '
        'OlvValore
        '
        Me.OlvValore.AspectName = "Valore"
        Me.OlvValore.CellVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.OlvValore.FillsFreeSpace = True
        Me.OlvValore.Sortable = False
        Me.OlvValore.Width = 100
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblInfo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfo.Location = New System.Drawing.Point(298, 410)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(321, 52)
        Me.lblInfo.TabIndex = 16
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(636, 191)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(145, 152)
        Me.Panel1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(636, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(145, 152)
        Me.Panel2.TabIndex = 18
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 569)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.olvProfiliSetting)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.lbProfili)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.olvProfiliSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents btEdit As System.Windows.Forms.Button
    Friend WithEvents btCancella As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents lbProfili As System.Windows.Forms.ListBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OlvordGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvProfiliSetting As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDescrizione As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvValore As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
