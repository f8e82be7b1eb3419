<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaricaFTP
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaricaFTP))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cbProfilo = New System.Windows.Forms.ComboBox()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblProfilo = New System.Windows.Forms.Label()
        Me.txtMessaggio = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tsProgressBar1 = New UserPaintProgressBarExample()
        Me.UserPaintProgressBarExample1 = New UserPaintProgressBarExample()
        Me.pnlScelta.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(438, 5)
        Me.Panel2.TabIndex = 1
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btSalva)
        Me.pnlScelta.Controls.Add(Me.lblinfo)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Location = New System.Drawing.Point(1, 362)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 5, 5, 2)
        Me.pnlScelta.Size = New System.Drawing.Size(438, 47)
        Me.pnlScelta.TabIndex = 56
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(346, 8)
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
        Me.btSalva.Location = New System.Drawing.Point(254, 8)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(86, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "Carica"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = True
        Me.lblinfo.Location = New System.Drawing.Point(198, 5)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(50, 17)
        Me.lblinfo.TabIndex = 2
        Me.lblinfo.Text = "Label2"
        Me.lblinfo.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cbProfilo)
        Me.Panel3.Location = New System.Drawing.Point(145, 71)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(285, 24)
        Me.Panel3.TabIndex = 60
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
        Me.cbProfilo.Size = New System.Drawing.Size(283, 25)
        Me.cbProfilo.TabIndex = 45
        '
        'lblTesto
        '
        Me.lblTesto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(1, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(438, 49)
        Me.lblTesto.TabIndex = 62
        Me.lblTesto.Text = "Carica da decoder"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.bt_close.Location = New System.Drawing.Point(406, 4)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 64
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'lblProfilo
        '
        Me.lblProfilo.Location = New System.Drawing.Point(5, 75)
        Me.lblProfilo.Name = "lblProfilo"
        Me.lblProfilo.Size = New System.Drawing.Size(134, 20)
        Me.lblProfilo.TabIndex = 65
        Me.lblProfilo.Text = "Profilo"
        Me.lblProfilo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMessaggio
        '
        Me.txtMessaggio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessaggio.Location = New System.Drawing.Point(0, 0)
        Me.txtMessaggio.Name = "txtMessaggio"
        Me.txtMessaggio.Size = New System.Drawing.Size(419, 225)
        Me.txtMessaggio.TabIndex = 66
        Me.txtMessaggio.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtMessaggio)
        Me.Panel1.Location = New System.Drawing.Point(8, 105)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(421, 227)
        Me.Panel1.TabIndex = 67
        '
        'tsProgressBar1
        '
        Me.tsProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsProgressBar1.ForeColor = System.Drawing.Color.Orange
        Me.tsProgressBar1.Location = New System.Drawing.Point(8, 341)
        Me.tsProgressBar1.Name = "tsProgressBar1"
        Me.tsProgressBar1.Size = New System.Drawing.Size(422, 10)
        Me.tsProgressBar1.TabIndex = 2
        '
        'UserPaintProgressBarExample1
        '
        Me.UserPaintProgressBarExample1.ForeColor = System.Drawing.Color.Orange
        Me.UserPaintProgressBarExample1.Location = New System.Drawing.Point(43, 8)
        Me.UserPaintProgressBarExample1.Name = "UserPaintProgressBarExample1"
        Me.UserPaintProgressBarExample1.Size = New System.Drawing.Size(403, 30)
        Me.UserPaintProgressBarExample1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.UserPaintProgressBarExample1.TabIndex = 2
        Me.UserPaintProgressBarExample1.Value = 80
        '
        'frmCaricaFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(440, 410)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblProfilo)
        Me.Controls.Add(Me.tsProgressBar1)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCaricaFTP"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form3"
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cbProfilo As System.Windows.Forms.ComboBox
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents UserPaintProgressBarExample1 As UserPaintProgressBarExample
    Friend WithEvents tsProgressBar1 As UserPaintProgressBarExample
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents lblProfilo As System.Windows.Forms.Label
    Friend WithEvents txtMessaggio As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
