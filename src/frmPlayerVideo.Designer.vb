<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayerVideo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayerVideo))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblEpgTitolo = New System.Windows.Forms.Label
        Me.lblEpgDescrizione = New System.Windows.Forms.Label
        Me.btAudio = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_meno = New System.Windows.Forms.Button
        Me.bt_plus = New System.Windows.Forms.Button
        Me.pbVolume = New ESettings_.UserPaintProgressBarExample
        Me.btClose = New System.Windows.Forms.Button
        Me.btFullScrren = New System.Windows.Forms.Button
        Me.lblProfilo = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cbProfilo = New System.Windows.Forms.ComboBox
        Me.bt_close = New System.Windows.Forms.Button
        Me.lblTesto = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AxVLCPlugin21 = New AxAXVLC.AxVLCPlugin2
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bwPlayer = New System.ComponentModel.BackgroundWorker
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.AxVLCPlugin21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblEpgTitolo)
        Me.Panel3.Controls.Add(Me.lblEpgDescrizione)
        Me.Panel3.Controls.Add(Me.btAudio)
        Me.Panel3.Controls.Add(Me.bt_meno)
        Me.Panel3.Controls.Add(Me.bt_plus)
        Me.Panel3.Controls.Add(Me.pbVolume)
        Me.Panel3.Location = New System.Drawing.Point(1, 561)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 143)
        Me.Panel3.TabIndex = 92
        '
        'lblEpgTitolo
        '
        Me.lblEpgTitolo.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEpgTitolo.ForeColor = System.Drawing.Color.Orange
        Me.lblEpgTitolo.Location = New System.Drawing.Point(12, 30)
        Me.lblEpgTitolo.Name = "lblEpgTitolo"
        Me.lblEpgTitolo.Size = New System.Drawing.Size(762, 20)
        Me.lblEpgTitolo.TabIndex = 85
        Me.lblEpgTitolo.Text = "titolo"
        Me.lblEpgTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEpgDescrizione
        '
        Me.lblEpgDescrizione.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblEpgDescrizione.Location = New System.Drawing.Point(15, 51)
        Me.lblEpgDescrizione.Name = "lblEpgDescrizione"
        Me.lblEpgDescrizione.Size = New System.Drawing.Size(759, 74)
        Me.lblEpgDescrizione.TabIndex = 0
        Me.lblEpgDescrizione.Text = "Descrizione"
        Me.lblEpgDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btAudio
        '
        Me.btAudio.FlatAppearance.BorderSize = 0
        Me.btAudio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAudio.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAudio.ForeColor = System.Drawing.Color.Orange
        Me.btAudio.ImageIndex = 1
        Me.btAudio.ImageList = Me.ImageList1
        Me.btAudio.Location = New System.Drawing.Point(578, 4)
        Me.btAudio.Name = "btAudio"
        Me.btAudio.Size = New System.Drawing.Size(24, 24)
        Me.btAudio.TabIndex = 84
        Me.btAudio.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "muto")
        Me.ImageList1.Images.SetKeyName(1, "audio")
        Me.ImageList1.Images.SetKeyName(2, "stop")
        Me.ImageList1.Images.SetKeyName(3, "full")
        Me.ImageList1.Images.SetKeyName(4, "audioON")
        Me.ImageList1.Images.SetKeyName(5, "audioOFF")
        Me.ImageList1.Images.SetKeyName(6, "play")
        '
        'bt_meno
        '
        Me.bt_meno.FlatAppearance.BorderSize = 0
        Me.bt_meno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_meno.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_meno.ForeColor = System.Drawing.Color.Orange
        Me.bt_meno.Image = CType(resources.GetObject("bt_meno.Image"), System.Drawing.Image)
        Me.bt_meno.Location = New System.Drawing.Point(617, 6)
        Me.bt_meno.Name = "bt_meno"
        Me.bt_meno.Size = New System.Drawing.Size(20, 20)
        Me.bt_meno.TabIndex = 80
        Me.bt_meno.UseVisualStyleBackColor = True
        '
        'bt_plus
        '
        Me.bt_plus.FlatAppearance.BorderSize = 0
        Me.bt_plus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_plus.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_plus.ForeColor = System.Drawing.Color.Orange
        Me.bt_plus.Image = CType(resources.GetObject("bt_plus.Image"), System.Drawing.Image)
        Me.bt_plus.Location = New System.Drawing.Point(754, 6)
        Me.bt_plus.Name = "bt_plus"
        Me.bt_plus.Size = New System.Drawing.Size(20, 20)
        Me.bt_plus.TabIndex = 79
        Me.bt_plus.UseVisualStyleBackColor = True
        '
        'pbVolume
        '
        Me.pbVolume.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.pbVolume.Location = New System.Drawing.Point(643, 11)
        Me.pbVolume.Maximum = 200
        Me.pbVolume.Name = "pbVolume"
        Me.pbVolume.Size = New System.Drawing.Size(105, 11)
        Me.pbVolume.TabIndex = 78
        Me.pbVolume.Value = 100
        '
        'btClose
        '
        Me.btClose.FlatAppearance.BorderSize = 0
        Me.btClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btClose.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClose.ForeColor = System.Drawing.Color.Orange
        Me.btClose.ImageIndex = 2
        Me.btClose.ImageList = Me.ImageList1
        Me.btClose.Location = New System.Drawing.Point(741, 19)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(24, 24)
        Me.btClose.TabIndex = 81
        Me.btClose.UseVisualStyleBackColor = True
        Me.btClose.Visible = False
        '
        'btFullScrren
        '
        Me.btFullScrren.FlatAppearance.BorderSize = 0
        Me.btFullScrren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btFullScrren.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFullScrren.ForeColor = System.Drawing.Color.Orange
        Me.btFullScrren.ImageIndex = 3
        Me.btFullScrren.ImageList = Me.ImageList1
        Me.btFullScrren.Location = New System.Drawing.Point(771, 19)
        Me.btFullScrren.Name = "btFullScrren"
        Me.btFullScrren.Size = New System.Drawing.Size(24, 24)
        Me.btFullScrren.TabIndex = 83
        Me.btFullScrren.UseVisualStyleBackColor = True
        '
        'lblProfilo
        '
        Me.lblProfilo.ForeColor = System.Drawing.Color.White
        Me.lblProfilo.Location = New System.Drawing.Point(17, 1)
        Me.lblProfilo.Name = "lblProfilo"
        Me.lblProfilo.Size = New System.Drawing.Size(94, 20)
        Me.lblProfilo.TabIndex = 81
        Me.lblProfilo.Text = "Profilo"
        Me.lblProfilo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cbProfilo)
        Me.Panel4.Location = New System.Drawing.Point(19, 24)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(294, 24)
        Me.Panel4.TabIndex = 82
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
        Me.cbProfilo.Size = New System.Drawing.Size(292, 25)
        Me.cbProfilo.TabIndex = 45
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
        Me.bt_close.Location = New System.Drawing.Point(771, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 76
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'lblTesto
        '
        Me.lblTesto.BackColor = System.Drawing.Color.Orange
        Me.lblTesto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTesto.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.ForeColor = System.Drawing.Color.White
        Me.lblTesto.Location = New System.Drawing.Point(1, 1)
        Me.lblTesto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(800, 49)
        Me.lblTesto.TabIndex = 75
        Me.lblTesto.Text = "Player video"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 5)
        Me.Panel2.TabIndex = 74
        '
        'Timer1
        '
        '
        'AxVLCPlugin21
        '
        Me.AxVLCPlugin21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AxVLCPlugin21.Enabled = True
        Me.AxVLCPlugin21.Location = New System.Drawing.Point(1, 107)
        Me.AxVLCPlugin21.Name = "AxVLCPlugin21"
        Me.AxVLCPlugin21.OcxState = CType(resources.GetObject("AxVLCPlugin21.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVLCPlugin21.Size = New System.Drawing.Size(800, 449)
        Me.AxVLCPlugin21.TabIndex = 90
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(1, 556)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 5)
        Me.Panel1.TabIndex = 91
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel6.Controls.Add(Me.lblProfilo)
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Controls.Add(Me.btFullScrren)
        Me.Panel6.Controls.Add(Me.btClose)
        Me.Panel6.Location = New System.Drawing.Point(1, 53)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(800, 52)
        Me.Panel6.TabIndex = 92
        '
        'frmPlayerVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 700)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.AxVLCPlugin21)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPlayerVideo"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAnalizer"
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.AxVLCPlugin21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents AxVLCPlugin21 As AxAXVLC.AxVLCPlugin2
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbVolume As ESettings_.UserPaintProgressBarExample
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents bt_meno As System.Windows.Forms.Button
    Friend WithEvents bt_plus As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents lblProfilo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbProfilo As System.Windows.Forms.ComboBox
    Friend WithEvents btFullScrren As System.Windows.Forms.Button
    Friend WithEvents btAudio As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblEpgTitolo As System.Windows.Forms.Label
    Friend WithEvents lblEpgDescrizione As System.Windows.Forms.Label
    Friend WithEvents bwPlayer As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
End Class
