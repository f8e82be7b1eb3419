<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalizer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnalizer))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.lblcanale = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btAvvia = New System.Windows.Forms.Button()
        Me.lblProfilo = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cbProfilo = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.txtmillsec = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btAudio = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.progressbar5 = New ESettings_.UserPaintProgressBarExample()
        Me.ProgressBar4 = New ESettings_.UserPaintProgressBarExample()
        Me.ProgressBar3 = New ESettings_.UserPaintProgressBarExample()
        Me.ProgressBar2 = New ESettings_.UserPaintProgressBarExample()
        Me.ProgressBar1 = New ESettings_.UserPaintProgressBarExample()
        Me.lblTono = New System.Windows.Forms.Label()
        Me.pnlScelta.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(8, 118)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(2)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(238, 236)
        Me.TreeView1.TabIndex = 20
        '
        'TextBox5
        '
        Me.TextBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox5.Location = New System.Drawing.Point(337, 80)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(301, 23)
        Me.TextBox5.TabIndex = 36
        '
        'lblcanale
        '
        Me.lblcanale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcanale.AutoSize = True
        Me.lblcanale.Location = New System.Drawing.Point(267, 83)
        Me.lblcanale.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblcanale.Name = "lblcanale"
        Me.lblcanale.Size = New System.Drawing.Size(53, 17)
        Me.lblcanale.TabIndex = 35
        Me.lblcanale.Text = "canale"
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.Location = New System.Drawing.Point(337, 206)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(76, 23)
        Me.TextBox4.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(267, 208)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 17)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = " acg"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Location = New System.Drawing.Point(337, 174)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(76, 23)
        Me.TextBox3.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(267, 177)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = " ber"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(337, 142)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(76, 23)
        Me.TextBox2.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(267, 144)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = " snr"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(337, 111)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(76, 23)
        Me.TextBox1.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(267, 113)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 17)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = " snrdb"
        '
        'pnlScelta
        '
        Me.pnlScelta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlScelta.Location = New System.Drawing.Point(1, 327)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 7, 7, 7)
        Me.pnlScelta.Size = New System.Drawing.Size(655, 48)
        Me.pnlScelta.TabIndex = 58
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(561, 10)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'bt_close
        '
        Me.bt_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_close.BackColor = System.Drawing.Color.Orange
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_close.ForeColor = System.Drawing.Color.White
        Me.bt_close.Location = New System.Drawing.Point(626, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 76
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.Orange
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(259, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(397, 49)
        Me.lblTesto.TabIndex = 75
        Me.lblTesto.Text = "Analyzer"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(259, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(397, 5)
        Me.Panel2.TabIndex = 74
        '
        'btAvvia
        '
        Me.btAvvia.AutoSize = True
        Me.btAvvia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btAvvia.FlatAppearance.BorderSize = 0
        Me.btAvvia.Image = CType(resources.GetObject("btAvvia.Image"), System.Drawing.Image)
        Me.btAvvia.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAvvia.Location = New System.Drawing.Point(95, 3)
        Me.btAvvia.Name = "btAvvia"
        Me.btAvvia.Size = New System.Drawing.Size(79, 30)
        Me.btAvvia.TabIndex = 77
        Me.btAvvia.Text = "Avvia"
        Me.btAvvia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAvvia.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btAvvia.UseVisualStyleBackColor = True
        '
        'lblProfilo
        '
        Me.lblProfilo.ForeColor = System.Drawing.Color.White
        Me.lblProfilo.Location = New System.Drawing.Point(3, 49)
        Me.lblProfilo.Name = "lblProfilo"
        Me.lblProfilo.Size = New System.Drawing.Size(94, 20)
        Me.lblProfilo.TabIndex = 79
        Me.lblProfilo.Text = "Profilo"
        Me.lblProfilo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cbProfilo)
        Me.Panel3.Location = New System.Drawing.Point(7, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(239, 24)
        Me.Panel3.TabIndex = 80
        '
        'cbProfilo
        '
        Me.cbProfilo.BackColor = System.Drawing.Color.White
        Me.cbProfilo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbProfilo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProfilo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbProfilo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProfilo.FormattingEnabled = True
        Me.cbProfilo.Location = New System.Drawing.Point(0, 0)
        Me.cbProfilo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cbProfilo.Name = "cbProfilo"
        Me.cbProfilo.Size = New System.Drawing.Size(237, 25)
        Me.cbProfilo.TabIndex = 45
        '
        'txtIP
        '
        Me.txtIP.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtIP.Location = New System.Drawing.Point(337, 256)
        Me.txtIP.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.ReadOnly = True
        Me.txtIP.Size = New System.Drawing.Size(48, 23)
        Me.txtIP.TabIndex = 81
        Me.txtIP.Visible = False
        '
        'txtmillsec
        '
        Me.txtmillsec.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtmillsec.Location = New System.Drawing.Point(281, 258)
        Me.txtmillsec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmillsec.Name = "txtmillsec"
        Me.txtmillsec.ReadOnly = True
        Me.txtmillsec.Size = New System.Drawing.Size(48, 23)
        Me.txtmillsec.TabIndex = 82
        Me.txtmillsec.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblProfilo)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 376)
        Me.Panel1.TabIndex = 83
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btAvvia)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(469, 277)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(177, 41)
        Me.FlowLayoutPanel1.TabIndex = 89
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(439, 239)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(198, 2)
        Me.Panel4.TabIndex = 90
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(439, 245)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 16)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(529, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 16)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "50"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(620, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 16)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "100"
        '
        'btAudio
        '
        Me.btAudio.FlatAppearance.BorderSize = 0
        Me.btAudio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAudio.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAudio.ForeColor = System.Drawing.Color.Orange
        Me.btAudio.ImageIndex = 1
        Me.btAudio.ImageList = Me.ImageList1
        Me.btAudio.Location = New System.Drawing.Point(281, 286)
        Me.btAudio.Name = "btAudio"
        Me.btAudio.Size = New System.Drawing.Size(24, 24)
        Me.btAudio.TabIndex = 94
        Me.btAudio.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "play")
        Me.ImageList1.Images.SetKeyName(1, "muto")
        '
        'progressbar5
        '
        Me.progressbar5.BackColor = System.Drawing.SystemColors.Control
        Me.progressbar5.ForeColor = System.Drawing.Color.Orange
        Me.progressbar5.Location = New System.Drawing.Point(439, 119)
        Me.progressbar5.Maximum = 2000
        Me.progressbar5.Name = "progressbar5"
        Me.progressbar5.Size = New System.Drawing.Size(198, 10)
        Me.progressbar5.Step = 100
        Me.progressbar5.TabIndex = 88
        '
        'ProgressBar4
        '
        Me.ProgressBar4.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar4.Location = New System.Drawing.Point(439, 214)
        Me.ProgressBar4.Name = "ProgressBar4"
        Me.ProgressBar4.Size = New System.Drawing.Size(198, 10)
        Me.ProgressBar4.TabIndex = 87
        '
        'ProgressBar3
        '
        Me.ProgressBar3.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar3.Location = New System.Drawing.Point(439, 183)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(198, 10)
        Me.ProgressBar3.TabIndex = 86
        '
        'ProgressBar2
        '
        Me.ProgressBar2.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar2.Location = New System.Drawing.Point(440, 150)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(198, 10)
        Me.ProgressBar2.TabIndex = 85
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar1.Location = New System.Drawing.Point(439, 119)
        Me.ProgressBar1.Maximum = 2000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(198, 10)
        Me.ProgressBar1.Step = 100
        Me.ProgressBar1.TabIndex = 84
        '
        'lblTono
        '
        Me.lblTono.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTono.AutoSize = True
        Me.lblTono.Location = New System.Drawing.Point(319, 293)
        Me.lblTono.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTono.Name = "lblTono"
        Me.lblTono.Size = New System.Drawing.Size(39, 17)
        Me.lblTono.TabIndex = 95
        Me.lblTono.Text = "tono"
        '
        'frmAnalizer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 378)
        Me.Controls.Add(Me.lblTono)
        Me.Controls.Add(Me.btAudio)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.progressbar5)
        Me.Controls.Add(Me.ProgressBar4)
        Me.Controls.Add(Me.ProgressBar3)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtmillsec)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.lblcanale)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAnalizer"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAnalizer"
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents lblcanale As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btAvvia As System.Windows.Forms.Button
    Friend WithEvents lblProfilo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cbProfilo As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents txtmillsec As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As ESettings_.UserPaintProgressBarExample
    Friend WithEvents ProgressBar2 As UserPaintProgressBarExample
    Friend WithEvents ProgressBar3 As UserPaintProgressBarExample
    Friend WithEvents ProgressBar4 As UserPaintProgressBarExample
    Friend WithEvents progressbar5 As UserPaintProgressBarExample
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btAudio As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblTono As System.Windows.Forms.Label
End Class
