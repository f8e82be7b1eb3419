<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfrontaFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfrontaFile))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btDaDecoder = New System.Windows.Forms.Button()
        Me.btDaFile = New System.Windows.Forms.Button()
        Me.tslInfo1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblinfo1 = New System.Windows.Forms.Label()
        Me.lblinfo2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblinfo3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.olvListaServizi = New BrightIdeasSoftware.FastObjectListView()
        Me.OlvServizio = New BrightIdeasSoftware.OLVColumn()
        Me.OlvProvider = New BrightIdeasSoftware.OLVColumn()
        Me.OlvPosSat = New BrightIdeasSoftware.OLVColumn()
        Me.OlvFrequenza = New BrightIdeasSoftware.OLVColumn()
        Me.OlvSID = New BrightIdeasSoftware.OLVColumn()
        Me.OlvTID = New BrightIdeasSoftware.OLVColumn()
        Me.OlvNID = New BrightIdeasSoftware.OLVColumn()
        Me.OlvAzione = New BrightIdeasSoftware.OLVColumn()
        Me.OlvnomeCanaleOld = New BrightIdeasSoftware.OLVColumn()
        Me.OlvProviderOld = New BrightIdeasSoftware.OLVColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsSelezionaServiziNonPresenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeselezionaServiziNonPresenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsSelezionaServiziPresentiSoloNellaListaBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeselezionaServiziPresentiSoloNellaListaBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsSelezionaServiziPresentiNellaListaBaseVariati = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btApplica = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.olvListaServizi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.lblinfo1)
        Me.Panel2.Controls.Add(Me.lblinfo2)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.lblinfo3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Location = New System.Drawing.Point(5, 383)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(888, 68)
        Me.Panel2.TabIndex = 91
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FlowLayoutPanel1.Controls.Add(Me.btDaDecoder)
        Me.FlowLayoutPanel1.Controls.Add(Me.btDaFile)
        Me.FlowLayoutPanel1.Controls.Add(Me.tslInfo1)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(525, 14)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(358, 36)
        Me.FlowLayoutPanel1.TabIndex = 92
        '
        'btDaDecoder
        '
        Me.btDaDecoder.AutoSize = True
        Me.btDaDecoder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btDaDecoder.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDaDecoder.Image = CType(resources.GetObject("btDaDecoder.Image"), System.Drawing.Image)
        Me.btDaDecoder.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDaDecoder.Location = New System.Drawing.Point(258, 3)
        Me.btDaDecoder.Name = "btDaDecoder"
        Me.btDaDecoder.Size = New System.Drawing.Size(97, 30)
        Me.btDaDecoder.TabIndex = 2
        Me.btDaDecoder.Text = "decoder"
        Me.btDaDecoder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btDaDecoder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btDaDecoder.UseVisualStyleBackColor = True
        '
        'btDaFile
        '
        Me.btDaFile.AutoSize = True
        Me.btDaFile.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btDaFile.FlatAppearance.BorderSize = 0
        Me.btDaFile.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDaFile.Image = CType(resources.GetObject("btDaFile.Image"), System.Drawing.Image)
        Me.btDaFile.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDaFile.Location = New System.Drawing.Point(192, 3)
        Me.btDaFile.Name = "btDaFile"
        Me.btDaFile.Size = New System.Drawing.Size(60, 30)
        Me.btDaFile.TabIndex = 3
        Me.btDaFile.Text = "file"
        Me.btDaFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btDaFile.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btDaFile.UseVisualStyleBackColor = True
        '
        'tslInfo1
        '
        Me.tslInfo1.AutoSize = True
        Me.tslInfo1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslInfo1.Location = New System.Drawing.Point(78, 0)
        Me.tslInfo1.Name = "tslInfo1"
        Me.tslInfo1.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.tslInfo1.Size = New System.Drawing.Size(108, 27)
        Me.tslInfo1.TabIndex = 5
        Me.tslInfo1.Text = "Confronta con "
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.ForeColor = System.Drawing.Color.Red
        Me.Panel3.Location = New System.Drawing.Point(3, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(70, 6)
        Me.Panel3.TabIndex = 86
        '
        'lblinfo1
        '
        Me.lblinfo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblinfo1.AutoSize = True
        Me.lblinfo1.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo1.ForeColor = System.Drawing.Color.Red
        Me.lblinfo1.Location = New System.Drawing.Point(80, 0)
        Me.lblinfo1.Name = "lblinfo1"
        Me.lblinfo1.Size = New System.Drawing.Size(330, 16)
        Me.lblinfo1.TabIndex = 83
        Me.lblinfo1.Text = "XXX Servizi non presenti nella lista base.  (vengono aggiunti)"
        '
        'lblinfo2
        '
        Me.lblinfo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblinfo2.AutoSize = True
        Me.lblinfo2.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo2.ForeColor = System.Drawing.Color.Blue
        Me.lblinfo2.Location = New System.Drawing.Point(80, 17)
        Me.lblinfo2.Name = "lblinfo2"
        Me.lblinfo2.Size = New System.Drawing.Size(329, 16)
        Me.lblinfo2.TabIndex = 84
        Me.lblinfo2.Text = "XXX Servizi presenti solo nella lista base.  (vengono eliminati)"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.Green
        Me.Panel5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.ForeColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(3, 42)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(70, 6)
        Me.Panel5.TabIndex = 88
        '
        'lblinfo3
        '
        Me.lblinfo3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblinfo3.AutoSize = True
        Me.lblinfo3.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo3.ForeColor = System.Drawing.Color.Green
        Me.lblinfo3.Location = New System.Drawing.Point(80, 34)
        Me.lblinfo3.Name = "lblinfo3"
        Me.lblinfo3.Size = New System.Drawing.Size(353, 16)
        Me.lblinfo3.TabIndex = 85
        Me.lblinfo3.Text = "XXX Servizi presenti nella lista base variati.  (vengono modificati)"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Blue
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.ForeColor = System.Drawing.Color.Red
        Me.Panel4.Location = New System.Drawing.Point(3, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(70, 6)
        Me.Panel4.TabIndex = 87
        '
        'olvListaServizi
        '
        Me.olvListaServizi.AllColumns.Add(Me.OlvServizio)
        Me.olvListaServizi.AllColumns.Add(Me.OlvProvider)
        Me.olvListaServizi.AllColumns.Add(Me.OlvPosSat)
        Me.olvListaServizi.AllColumns.Add(Me.OlvFrequenza)
        Me.olvListaServizi.AllColumns.Add(Me.OlvSID)
        Me.olvListaServizi.AllColumns.Add(Me.OlvTID)
        Me.olvListaServizi.AllColumns.Add(Me.OlvNID)
        Me.olvListaServizi.AllColumns.Add(Me.OlvAzione)
        Me.olvListaServizi.AllColumns.Add(Me.OlvnomeCanaleOld)
        Me.olvListaServizi.AllColumns.Add(Me.OlvProviderOld)
        Me.olvListaServizi.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaServizi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvServizio, Me.OlvProvider, Me.OlvPosSat, Me.OlvFrequenza, Me.OlvSID, Me.OlvTID, Me.OlvNID, Me.OlvAzione, Me.OlvnomeCanaleOld, Me.OlvProviderOld})
        Me.olvListaServizi.ContextMenuStrip = Me.ContextMenuStrip1
        Me.olvListaServizi.GridLines = True
        Me.olvListaServizi.Location = New System.Drawing.Point(5, 69)
        Me.olvListaServizi.Name = "olvListaServizi"
        Me.olvListaServizi.ShowGroups = False
        Me.olvListaServizi.Size = New System.Drawing.Size(888, 308)
        Me.olvListaServizi.SmallImageList = Me.ImageList1
        Me.olvListaServizi.TabIndex = 91
        Me.olvListaServizi.UseAlternatingBackColors = True
        Me.olvListaServizi.UseCellFormatEvents = True
        Me.olvListaServizi.UseCompatibleStateImageBehavior = False
        Me.olvListaServizi.View = System.Windows.Forms.View.Details
        Me.olvListaServizi.VirtualMode = True
        '
        'OlvServizio
        '
        Me.OlvServizio.AspectName = "nomeCanale"
        Me.OlvServizio.FillsFreeSpace = True
        Me.OlvServizio.MaximumWidth = 200
        Me.OlvServizio.MinimumWidth = 200
        Me.OlvServizio.Text = "Servizio"
        Me.OlvServizio.Width = 200
        '
        'OlvProvider
        '
        Me.OlvProvider.AspectName = "Provider"
        Me.OlvProvider.MaximumWidth = 150
        Me.OlvProvider.MinimumWidth = 150
        Me.OlvProvider.Text = "Provider"
        Me.OlvProvider.Width = 150
        '
        'OlvPosSat
        '
        Me.OlvPosSat.AspectName = "posSat"
        Me.OlvPosSat.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvPosSat.MaximumWidth = 80
        Me.OlvPosSat.MinimumWidth = 80
        Me.OlvPosSat.Text = "PosSat"
        Me.OlvPosSat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvPosSat.Width = 80
        '
        'OlvFrequenza
        '
        Me.OlvFrequenza.AspectName = "Frequenza"
        Me.OlvFrequenza.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvFrequenza.MaximumWidth = 200
        Me.OlvFrequenza.MinimumWidth = 200
        Me.OlvFrequenza.Text = "Frequenza"
        Me.OlvFrequenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvFrequenza.Width = 200
        '
        'OlvSID
        '
        Me.OlvSID.AspectName = "SID"
        Me.OlvSID.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvSID.MaximumWidth = 50
        Me.OlvSID.MinimumWidth = 50
        Me.OlvSID.Text = "SID"
        Me.OlvSID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvSID.Width = 50
        '
        'OlvTID
        '
        Me.OlvTID.AspectName = "TID"
        Me.OlvTID.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTID.MaximumWidth = 50
        Me.OlvTID.MinimumWidth = 50
        Me.OlvTID.Text = "TID"
        Me.OlvTID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTID.Width = 50
        '
        'OlvNID
        '
        Me.OlvNID.AspectName = "NID"
        Me.OlvNID.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvNID.MaximumWidth = 50
        Me.OlvNID.MinimumWidth = 50
        Me.OlvNID.Text = "NID"
        Me.OlvNID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvNID.Width = 50
        '
        'OlvAzione
        '
        Me.OlvAzione.AspectName = "Azione"
        Me.OlvAzione.FillsFreeSpace = True
        Me.OlvAzione.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvAzione.MaximumWidth = 80
        Me.OlvAzione.MinimumWidth = 80
        Me.OlvAzione.Text = "Azione"
        Me.OlvAzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvAzione.Width = 80
        '
        'OlvnomeCanaleOld
        '
        Me.OlvnomeCanaleOld.AspectName = "nomeCanaleOld"
        Me.OlvnomeCanaleOld.Width = 0
        '
        'OlvProviderOld
        '
        Me.OlvProviderOld.AspectName = "ProviderOld"
        Me.OlvProviderOld.Width = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsSelezionaServiziNonPresenti, Me.cmsDeselezionaServiziNonPresenti, Me.ToolStripSeparator2, Me.cmsSelezionaServiziPresentiSoloNellaListaBase, Me.cmsDeselezionaServiziPresentiSoloNellaListaBase, Me.ToolStripSeparator3, Me.cmsSelezionaServiziPresentiNellaListaBaseVariati, Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(397, 172)
        '
        'cmsSelezionaServiziNonPresenti
        '
        Me.cmsSelezionaServiziNonPresenti.Image = CType(resources.GetObject("cmsSelezionaServiziNonPresenti.Image"), System.Drawing.Image)
        Me.cmsSelezionaServiziNonPresenti.Name = "cmsSelezionaServiziNonPresenti"
        Me.cmsSelezionaServiziNonPresenti.Size = New System.Drawing.Size(396, 26)
        Me.cmsSelezionaServiziNonPresenti.Text = "Seleziona servizi non persenti nella lista base"
        '
        'cmsDeselezionaServiziNonPresenti
        '
        Me.cmsDeselezionaServiziNonPresenti.Image = CType(resources.GetObject("cmsDeselezionaServiziNonPresenti.Image"), System.Drawing.Image)
        Me.cmsDeselezionaServiziNonPresenti.Name = "cmsDeselezionaServiziNonPresenti"
        Me.cmsDeselezionaServiziNonPresenti.Size = New System.Drawing.Size(396, 26)
        Me.cmsDeselezionaServiziNonPresenti.Text = "Deseliziona servizi non presenti nella lista base"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(393, 6)
        '
        'cmsSelezionaServiziPresentiSoloNellaListaBase
        '
        Me.cmsSelezionaServiziPresentiSoloNellaListaBase.Image = CType(resources.GetObject("cmsSelezionaServiziPresentiSoloNellaListaBase.Image"), System.Drawing.Image)
        Me.cmsSelezionaServiziPresentiSoloNellaListaBase.Name = "cmsSelezionaServiziPresentiSoloNellaListaBase"
        Me.cmsSelezionaServiziPresentiSoloNellaListaBase.Size = New System.Drawing.Size(396, 26)
        Me.cmsSelezionaServiziPresentiSoloNellaListaBase.Text = "Seleziona servizi presenti solo nella lista base"
        '
        'cmsDeselezionaServiziPresentiSoloNellaListaBase
        '
        Me.cmsDeselezionaServiziPresentiSoloNellaListaBase.Image = CType(resources.GetObject("cmsDeselezionaServiziPresentiSoloNellaListaBase.Image"), System.Drawing.Image)
        Me.cmsDeselezionaServiziPresentiSoloNellaListaBase.Name = "cmsDeselezionaServiziPresentiSoloNellaListaBase"
        Me.cmsDeselezionaServiziPresentiSoloNellaListaBase.Size = New System.Drawing.Size(396, 26)
        Me.cmsDeselezionaServiziPresentiSoloNellaListaBase.Text = "Deseleziona servizi presenti solo nella lista base"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(393, 6)
        '
        'cmsSelezionaServiziPresentiNellaListaBaseVariati
        '
        Me.cmsSelezionaServiziPresentiNellaListaBaseVariati.Image = CType(resources.GetObject("cmsSelezionaServiziPresentiNellaListaBaseVariati.Image"), System.Drawing.Image)
        Me.cmsSelezionaServiziPresentiNellaListaBaseVariati.Name = "cmsSelezionaServiziPresentiNellaListaBaseVariati"
        Me.cmsSelezionaServiziPresentiNellaListaBaseVariati.Size = New System.Drawing.Size(396, 26)
        Me.cmsSelezionaServiziPresentiNellaListaBaseVariati.Text = "Seleziona servizi presenti nella lista base variati"
        '
        'cmsDeselezionaServiziPresentiNellaListaBaseVariati
        '
        Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati.Image = CType(resources.GetObject("cmsDeselezionaServiziPresentiNellaListaBaseVariati.Image"), System.Drawing.Image)
        Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati.Name = "cmsDeselezionaServiziPresentiNellaListaBaseVariati"
        Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati.Size = New System.Drawing.Size(396, 26)
        Me.cmsDeselezionaServiziPresentiNellaListaBaseVariati.Text = "Deseleziona servizi presenti nella lista base variati"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "TV")
        Me.ImageList1.Images.SetKeyName(1, "RADIO")
        Me.ImageList1.Images.SetKeyName(2, "DATI")
        Me.ImageList1.Images.SetKeyName(3, "SAT")
        Me.ImageList1.Images.SetKeyName(4, "TP")
        Me.ImageList1.Images.SetKeyName(5, "DDT")
        '
        'pnlScelta
        '
        Me.pnlScelta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btApplica)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlScelta.Location = New System.Drawing.Point(1, 447)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(897, 50)
        Me.pnlScelta.TabIndex = 90
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(803, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 2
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
        Me.btApplica.Location = New System.Drawing.Point(639, 10)
        Me.btApplica.Name = "btApplica"
        Me.btApplica.Size = New System.Drawing.Size(158, 30)
        Me.btApplica.TabIndex = 3
        Me.btApplica.Text = "Applica variazioni"
        Me.btApplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btApplica.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btApplica.UseVisualStyleBackColor = True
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
        Me.bt_close.Location = New System.Drawing.Point(864, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(34, 34)
        Me.bt_close.TabIndex = 94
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
        Me.lblTesto.Size = New System.Drawing.Size(897, 56)
        Me.lblTesto.TabIndex = 93
        Me.lblTesto.Text = "Configura"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Orange
        Me.Panel1.Location = New System.Drawing.Point(1, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 5)
        Me.Panel1.TabIndex = 92
        '
        'frmConfrontaFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(899, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.olvListaServizi)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfrontaFile"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmConfrontaFile"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.olvListaServizi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblinfo3 As System.Windows.Forms.Label
    Friend WithEvents lblinfo2 As System.Windows.Forms.Label
    Friend WithEvents lblinfo1 As System.Windows.Forms.Label
    Friend WithEvents pnlScelta As FlowLayoutPanel
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents olvListaServizi As BrightIdeasSoftware.FastObjectListView
    Friend WithEvents OlvServizio As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvProvider As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvPosSat As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvFrequenza As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvSID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvNID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvAzione As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvnomeCanaleOld As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvProviderOld As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cmsSelezionaServiziNonPresenti As ToolStripMenuItem
    Friend WithEvents cmsDeselezionaServiziNonPresenti As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmsSelezionaServiziPresentiSoloNellaListaBase As ToolStripMenuItem
    Friend WithEvents cmsDeselezionaServiziPresentiSoloNellaListaBase As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents cmsSelezionaServiziPresentiNellaListaBaseVariati As ToolStripMenuItem
    Friend WithEvents cmsDeselezionaServiziPresentiNellaListaBaseVariati As ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btApplica As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btDaDecoder As Button
    Friend WithEvents btDaFile As Button
    Friend WithEvents tslInfo1 As Label
End Class
