<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaCanale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModificaCanale))
        Me.OlvordGroup = New BrightIdeasSoftware.OLVColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.olvListaField = New BrightIdeasSoftware.ObjectListView()
        Me.OlvGroup = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDescrizione = New BrightIdeasSoftware.OLVColumn()
        Me.OlvValore = New BrightIdeasSoftware.OLVColumn()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.olvListaField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OlvordGroup
        '
        Me.OlvordGroup.AspectName = "ordGroup"
        Me.OlvordGroup.IsEditable = False
        Me.OlvordGroup.IsVisible = False
        Me.OlvordGroup.Width = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1")
        Me.ImageList1.Images.SetKeyName(1, "2")
        Me.ImageList1.Images.SetKeyName(2, "3")
        Me.ImageList1.Images.SetKeyName(3, "4")
        '
        'Panel5
        '
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.btChiudi)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(1, 507)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.Panel5.Size = New System.Drawing.Size(357, 52)
        Me.Panel5.TabIndex = 79
        '
        'btChiudi
        '
        Me.btChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(263, 14)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.btSalva)
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Controls.Add(Me.lblInfo)
        Me.Panel4.Location = New System.Drawing.Point(6, 449)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Panel4.Size = New System.Drawing.Size(349, 52)
        Me.Panel4.TabIndex = 78
        '
        'btSalva
        '
        Me.btSalva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSalva.AutoSize = True
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"), System.Drawing.Image)
        Me.btSalva.Location = New System.Drawing.Point(310, 9)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btSalva.Size = New System.Drawing.Size(30, 30)
        Me.btSalva.TabIndex = 2
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfo.Location = New System.Drawing.Point(57, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(247, 40)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'olvListaField
        '
        Me.olvListaField.AllColumns.Add(Me.OlvGroup)
        Me.olvListaField.AllColumns.Add(Me.OlvDescrizione)
        Me.olvListaField.AllColumns.Add(Me.OlvValore)
        Me.olvListaField.AllColumns.Add(Me.OlvordGroup)
        Me.olvListaField.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaField.BackColor = System.Drawing.Color.White
        Me.olvListaField.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.olvListaField.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvGroup, Me.OlvDescrizione, Me.OlvValore})
        Me.olvListaField.GridLines = True
        Me.olvListaField.GroupImageList = Me.ImageList1
        Me.olvListaField.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.olvListaField.HideSelection = False
        Me.olvListaField.IsSearchOnSortColumn = False
        Me.olvListaField.Location = New System.Drawing.Point(9, 61)
        Me.olvListaField.MultiSelect = False
        Me.olvListaField.Name = "olvListaField"
        Me.olvListaField.ShowSortIndicators = False
        Me.olvListaField.Size = New System.Drawing.Size(340, 382)
        Me.olvListaField.SortGroupItemsByPrimaryColumn = False
        Me.olvListaField.TabIndex = 8
        Me.olvListaField.UseAlternatingBackColors = True
        Me.olvListaField.UseCellFormatEvents = True
        Me.olvListaField.UseCompatibleStateImageBehavior = False
        Me.olvListaField.View = System.Windows.Forms.View.Details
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
        Me.OlvDescrizione.MinimumWidth = 120
        Me.OlvDescrizione.Sortable = False
        Me.OlvDescrizione.Width = 120
        '
        'OlvValore
        '
        Me.OlvValore.AspectName = "Valore"
        Me.OlvValore.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvValore.FillsFreeSpace = True
        Me.OlvValore.MaximumWidth = 200
        Me.OlvValore.MinimumWidth = 200
        Me.OlvValore.Sortable = False
        Me.OlvValore.Width = 200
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
        Me.bt_close.Location = New System.Drawing.Point(328, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 100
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
        Me.lblTesto.Size = New System.Drawing.Size(357, 49)
        Me.lblTesto.TabIndex = 99
        Me.lblTesto.Text = "Modifica canale"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(357, 5)
        Me.Panel2.TabIndex = 98
        '
        'frmModificaCanale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(359, 560)
        Me.ControlBox = False
        Me.Controls.Add(Me.olvListaField)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModificaCanale"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Modifica Canale"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.olvListaField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OlvordGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents olvListaField As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDescrizione As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvValore As BrightIdeasSoftware.OLVColumn
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
