<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputPidAudioMultiBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputPidAudioMultiBox))
        Me.olvListaField = New BrightIdeasSoftware.ObjectListView()
        Me.OlvColumn1 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvPidAudio = New BrightIdeasSoftware.OLVColumn()
        Me.OlvLangAudio = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTypeAudio = New BrightIdeasSoftware.OLVColumn()
        Me.cmsControlloPidAudio = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsControlloPidAudio_Inserisci = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsControlloPidAudio_Cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.olvListaField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsControlloPidAudio.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        Me.SuspendLayout()
        '
        'olvListaField
        '
        Me.olvListaField.AllColumns.Add(Me.OlvColumn1)
        Me.olvListaField.AllColumns.Add(Me.OlvPidAudio)
        Me.olvListaField.AllColumns.Add(Me.OlvLangAudio)
        Me.olvListaField.AllColumns.Add(Me.OlvTypeAudio)
        Me.olvListaField.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.olvListaField.BackColor = System.Drawing.SystemColors.Window
        Me.olvListaField.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.olvListaField.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvColumn1, Me.OlvPidAudio, Me.OlvLangAudio, Me.OlvTypeAudio})
        Me.olvListaField.ContextMenuStrip = Me.cmsControlloPidAudio
        Me.olvListaField.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvListaField.FullRowSelect = True
        Me.olvListaField.GridLines = True
        Me.olvListaField.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.olvListaField.HideSelection = False
        Me.olvListaField.IsSearchOnSortColumn = False
        Me.olvListaField.Location = New System.Drawing.Point(15, 61)
        Me.olvListaField.MultiSelect = False
        Me.olvListaField.Name = "olvListaField"
        Me.olvListaField.ShowSortIndicators = False
        Me.olvListaField.Size = New System.Drawing.Size(399, 234)
        Me.olvListaField.SortGroupItemsByPrimaryColumn = False
        Me.olvListaField.TabIndex = 9
        Me.olvListaField.UseAlternatingBackColors = True
        Me.olvListaField.UseCellFormatEvents = True
        Me.olvListaField.UseCompatibleStateImageBehavior = False
        Me.olvListaField.View = System.Windows.Forms.View.Details
        '
        'OlvColumn1
        '
        Me.OlvColumn1.IsEditable = False
        Me.OlvColumn1.IsVisible = False
        Me.OlvColumn1.Width = 0
        '
        'OlvPidAudio
        '
        Me.OlvPidAudio.AspectName = "PidAudio"
        Me.OlvPidAudio.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvPidAudio.Groupable = False
        Me.OlvPidAudio.MaximumWidth = 100
        Me.OlvPidAudio.MinimumWidth = 100
        Me.OlvPidAudio.Text = "Audio"
        Me.OlvPidAudio.Width = 100
        '
        'OlvLangAudio
        '
        Me.OlvLangAudio.AspectName = "LangAudio"
        Me.OlvLangAudio.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvLangAudio.FillsFreeSpace = true
        Me.OlvLangAudio.MaximumWidth = 200
        Me.OlvLangAudio.MinimumWidth = 100
        Me.OlvLangAudio.Sortable = false
        Me.OlvLangAudio.Text = "Lang"
        Me.OlvLangAudio.Width = 100
        '
        'OlvTypeAudio
        '
        Me.OlvTypeAudio.AspectName = "TypeAudio"
        Me.OlvTypeAudio.CellVerticalAlignment = New System.Nullable(Of System.Drawing.StringAlignment)(System.Drawing.StringAlignment.Center)
        Me.OlvTypeAudio.FillsFreeSpace = true
        Me.OlvTypeAudio.MaximumWidth = 120
        Me.OlvTypeAudio.MinimumWidth = 120
        Me.OlvTypeAudio.Sortable = false
        Me.OlvTypeAudio.Text = "Type"
        Me.OlvTypeAudio.Width = 120
        '
        'cmsControlloPidAudio
        '
        Me.cmsControlloPidAudio.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsControlloPidAudio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsControlloPidAudio_Inserisci, Me.cmsControlloPidAudio_Cancella})
        Me.cmsControlloPidAudio.Name = "cmsControlloPidAudio"
        Me.cmsControlloPidAudio.Size = New System.Drawing.Size(161, 48)
        '
        'cmsControlloPidAudio_Inserisci
        '
        Me.cmsControlloPidAudio_Inserisci.Image = CType(resources.GetObject("cmsControlloPidAudio_Inserisci.Image"), System.Drawing.Image)
        Me.cmsControlloPidAudio_Inserisci.Name = "cmsControlloPidAudio_Inserisci"
        Me.cmsControlloPidAudio_Inserisci.Size = New System.Drawing.Size(160, 22)
        Me.cmsControlloPidAudio_Inserisci.Text = "Inserisci PID"
        '
        'cmsControlloPidAudio_Cancella
        '
        Me.cmsControlloPidAudio_Cancella.Image = CType(resources.GetObject("cmsControlloPidAudio_Cancella.Image"), System.Drawing.Image)
        Me.cmsControlloPidAudio_Cancella.Name = "cmsControlloPidAudio_Cancella"
        Me.cmsControlloPidAudio_Cancella.Size = New System.Drawing.Size(160, 22)
        Me.cmsControlloPidAudio_Cancella.Text = "Cancella PID"
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btSalva)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Location = New System.Drawing.Point(1, 298)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(424, 48)
        Me.pnlScelta.TabIndex = 59
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = true
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"),System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(324, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(90, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Annulla"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = true
        '
        'btSalva
        '
        Me.btSalva.AutoSize = true
        Me.btSalva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btSalva.FlatAppearance.BorderSize = 0
        Me.btSalva.Image = CType(resources.GetObject("btSalva.Image"),System.Drawing.Image)
        Me.btSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalva.Location = New System.Drawing.Point(258, 10)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(60, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "Ok"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = true
        '
        'bt_close
        '
        Me.bt_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(164,Byte),Integer), CType(CType(226,Byte),Integer))
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(164,Byte),Integer), CType(CType(226,Byte),Integer))
        Me.bt_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Font = New System.Drawing.Font("Webdings", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_close.ForeColor = System.Drawing.Color.White
        Me.bt_close.Location = New System.Drawing.Point(395, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 70
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = false
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(164,Byte),Integer), CType(CType(226,Byte),Integer))
        Me.lblTesto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(1, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(424, 49)
        Me.lblTesto.TabIndex = 69
        Me.lblTesto.Text = "Gestione PID Audio"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 5)
        Me.Panel2.TabIndex = 68
        '
        'frmInputPidAudioMultiBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 17!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(426, 347)
        Me.ControlBox = false
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.olvListaField)
        Me.Controls.Add(Me.pnlScelta)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmInputPidAudioMultiBox"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input"
        CType(Me.olvListaField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsControlloPidAudio.ResumeLayout(false)
        Me.pnlScelta.ResumeLayout(false)
        Me.pnlScelta.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents olvListaField As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvPidAudio As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTypeAudio As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvLangAudio As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents cmsControlloPidAudio As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsControlloPidAudio_Inserisci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsControlloPidAudio_Cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As Windows.Forms.Label
    Friend WithEvents Panel2 As Windows.Forms.Panel
End Class
