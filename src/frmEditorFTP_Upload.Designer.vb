<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP_Upload
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The form ends itself with Dispose when its work is done. Under Mono a modal dialog disposed
        ' while ShowDialog runs leaves the other windows disabled, and one disposed inside a DoEvents
        ' keeps ShowDialog from returning: it is closed instead and its timers stopped, and
        ' ShowDialog then returns and destroys the window.
        If disposing AndAlso Modal Then
            Close()
            components.Dispose()
            Return
        End If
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFTP_Upload))
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblDestinazione = New System.Windows.Forms.Label()
        Me.lblFileDestinazione = New System.Windows.Forms.Label()
        Me.lblFileOrigine = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVelocita = New System.Windows.Forms.Label()
        Me.lblByteTrasferiti = New System.Windows.Forms.Label()
        Me.lblTempoTrascorso = New System.Windows.Forms.Label()
        Me.lblTempoR = New System.Windows.Forms.Label()
        Me.lblVeloc = New System.Windows.Forms.Label()
        Me.lblByteT = New System.Windows.Forms.Label()
        Me.lblTempoT = New System.Windows.Forms.Label()
        Me.lblTempoRimanente = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bwUpload = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblNumfile = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pb1 = New ESettings_.UserPaintProgressBarExample()
        Me.pb2 = New ESettings_.UserPaintProgressBarExample()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pbinfoEstraz = New System.Windows.Forms.PictureBox()
        Me.lblinfoEstraz = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbinfoEstraz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblFile.Location = New System.Drawing.Point(4, 30)
        Me.lblFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(28, 17)
        Me.lblFile.TabIndex = 7
        Me.lblFile.Text = "File"
        '
        'lblDestinazione
        '
        Me.lblDestinazione.AutoSize = True
        Me.lblDestinazione.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinazione.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblDestinazione.Location = New System.Drawing.Point(4, 0)
        Me.lblDestinazione.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDestinazione.Name = "lblDestinazione"
        Me.lblDestinazione.Size = New System.Drawing.Size(90, 17)
        Me.lblDestinazione.TabIndex = 9
        Me.lblDestinazione.Text = "Destinazione"
        '
        'lblFileDestinazione
        '
        Me.lblFileDestinazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFileDestinazione.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileDestinazione.Location = New System.Drawing.Point(132, 0)
        Me.lblFileDestinazione.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileDestinazione.Name = "lblFileDestinazione"
        Me.lblFileDestinazione.Size = New System.Drawing.Size(364, 30)
        Me.lblFileDestinazione.TabIndex = 6
        '
        'lblFileOrigine
        '
        Me.lblFileOrigine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFileOrigine.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileOrigine.Location = New System.Drawing.Point(132, 30)
        Me.lblFileOrigine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileOrigine.Name = "lblFileOrigine"
        Me.lblFileOrigine.Size = New System.Drawing.Size(364, 35)
        Me.lblFileOrigine.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 104.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 153.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 262.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelocita, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblByteTrasferiti, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTempoTrascorso, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTempoR, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVeloc, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblByteT, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTempoT, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTempoRimanente, 1, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 173)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(500, 68)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'lblVelocita
        '
        Me.lblVelocita.AutoSize = True
        Me.lblVelocita.Location = New System.Drawing.Point(409, 34)
        Me.lblVelocita.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVelocita.Name = "lblVelocita"
        Me.lblVelocita.Size = New System.Drawing.Size(81, 17)
        Me.lblVelocita.TabIndex = 16
        Me.lblVelocita.Text = "000000 kb/s"
        '
        'lblByteTrasferiti
        '
        Me.lblByteTrasferiti.AutoSize = True
        Me.lblByteTrasferiti.Location = New System.Drawing.Point(152, 34)
        Me.lblByteTrasferiti.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblByteTrasferiti.Name = "lblByteTrasferiti"
        Me.lblByteTrasferiti.Size = New System.Drawing.Size(81, 17)
        Me.lblByteTrasferiti.TabIndex = 15
        Me.lblByteTrasferiti.Text = "000000 kb/s"
        '
        'lblTempoTrascorso
        '
        Me.lblTempoTrascorso.AutoSize = True
        Me.lblTempoTrascorso.Location = New System.Drawing.Point(409, 0)
        Me.lblTempoTrascorso.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoTrascorso.Name = "lblTempoTrascorso"
        Me.lblTempoTrascorso.Size = New System.Drawing.Size(58, 17)
        Me.lblTempoTrascorso.TabIndex = 14
        Me.lblTempoTrascorso.Text = "00:00:00"
        '
        'lblTempoR
        '
        Me.lblTempoR.AutoSize = True
        Me.lblTempoR.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoR.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblTempoR.Location = New System.Drawing.Point(4, 0)
        Me.lblTempoR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoR.Name = "lblTempoR"
        Me.lblTempoR.Size = New System.Drawing.Size(122, 17)
        Me.lblTempoR.TabIndex = 8
        Me.lblTempoR.Text = "Tempo rimanente"
        '
        'lblVeloc
        '
        Me.lblVeloc.AutoSize = True
        Me.lblVeloc.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloc.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblVeloc.Location = New System.Drawing.Point(256, 34)
        Me.lblVeloc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVeloc.Name = "lblVeloc"
        Me.lblVeloc.Size = New System.Drawing.Size(62, 17)
        Me.lblVeloc.TabIndex = 12
        Me.lblVeloc.Text = "Velocità"
        '
        'lblByteT
        '
        Me.lblByteT.AutoSize = True
        Me.lblByteT.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblByteT.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblByteT.Location = New System.Drawing.Point(4, 34)
        Me.lblByteT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblByteT.Name = "lblByteT"
        Me.lblByteT.Size = New System.Drawing.Size(90, 17)
        Me.lblByteT.TabIndex = 10
        Me.lblByteT.Text = "byte trasferiti"
        '
        'lblTempoT
        '
        Me.lblTempoT.AutoSize = True
        Me.lblTempoT.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoT.ForeColor = System.Drawing.Color.LightSlateGray
        Me.lblTempoT.Location = New System.Drawing.Point(256, 0)
        Me.lblTempoT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoT.Name = "lblTempoT"
        Me.lblTempoT.Size = New System.Drawing.Size(114, 17)
        Me.lblTempoT.TabIndex = 11
        Me.lblTempoT.Text = "Tempo trascorso"
        '
        'lblTempoRimanente
        '
        Me.lblTempoRimanente.AutoSize = True
        Me.lblTempoRimanente.Location = New System.Drawing.Point(152, 0)
        Me.lblTempoRimanente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoRimanente.Name = "lblTempoRimanente"
        Me.lblTempoRimanente.Size = New System.Drawing.Size(58, 17)
        Me.lblTempoRimanente.TabIndex = 13
        Me.lblTempoRimanente.Text = "00:00:00"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.btChiudi)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(259, 262)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(252, 41)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(158, 4)
        Me.btChiudi.Margin = New System.Windows.Forms.Padding(4)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(90, 30)
        Me.btChiudi.TabIndex = 1
        Me.btChiudi.Text = "Annulla"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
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
        Me.lblTesto.Size = New System.Drawing.Size(520, 49)
        Me.lblTesto.TabIndex = 72
        Me.lblTesto.Text = "Upload"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(520, 5)
        Me.Panel2.TabIndex = 71
        '
        'bwUpload
        '
        Me.bwUpload.WorkerReportsProgress = True
        Me.bwUpload.WorkerSupportsCancellation = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.8!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.2!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblDestinazione, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFile, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFileOrigine, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFileDestinazione, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(11, 64)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(500, 65)
        Me.TableLayoutPanel2.TabIndex = 76
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'lblNumfile
        '
        Me.lblNumfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumfile.BackColor = System.Drawing.Color.Transparent
        Me.lblNumfile.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumfile.ForeColor = System.Drawing.Color.SlateGray
        Me.lblNumfile.Location = New System.Drawing.Point(55, 16)
        Me.lblNumfile.Name = "lblNumfile"
        Me.lblNumfile.Size = New System.Drawing.Size(441, 17)
        Me.lblNumfile.TabIndex = 78
        Me.lblNumfile.Text = "file 0 / 0"
        Me.lblNumfile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pb1)
        Me.Panel1.Controls.Add(Me.lblNumfile)
        Me.Panel1.Location = New System.Drawing.Point(11, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 34)
        Me.Panel1.TabIndex = 79
        '
        'pb1
        '
        Me.pb1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb1.ForeColor = System.Drawing.Color.SteelBlue
        Me.pb1.Location = New System.Drawing.Point(0, 3)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(497, 10)
        Me.pb1.TabIndex = 75
        Me.pb1.Value = 100
        '
        'pb2
        '
        Me.pb2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb2.ForeColor = System.Drawing.Color.Orange
        Me.pb2.Location = New System.Drawing.Point(12, 245)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(497, 10)
        Me.pb2.TabIndex = 74
        Me.pb2.Value = 100
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pbinfoEstraz)
        Me.Panel3.Controls.Add(Me.lblinfoEstraz)
        Me.Panel3.Location = New System.Drawing.Point(12, 264)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(247, 39)
        Me.Panel3.TabIndex = 90
        '
        'pbinfoEstraz
        '
        Me.pbinfoEstraz.Image = CType(resources.GetObject("pbinfoEstraz.Image"), System.Drawing.Image)
        Me.pbinfoEstraz.Location = New System.Drawing.Point(3, 6)
        Me.pbinfoEstraz.Name = "pbinfoEstraz"
        Me.pbinfoEstraz.Size = New System.Drawing.Size(30, 30)
        Me.pbinfoEstraz.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbinfoEstraz.TabIndex = 88
        Me.pbinfoEstraz.TabStop = False
        Me.pbinfoEstraz.Visible = False
        '
        'lblinfoEstraz
        '
        Me.lblinfoEstraz.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfoEstraz.Location = New System.Drawing.Point(40, 13)
        Me.lblinfoEstraz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblinfoEstraz.Name = "lblinfoEstraz"
        Me.lblinfoEstraz.Size = New System.Drawing.Size(199, 18)
        Me.lblinfoEstraz.TabIndex = 86
        '
        'frmEditorFTP_Upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 313)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEditorFTP_Upload"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorFTP_Upload"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.pbinfoEstraz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblDestinazione As System.Windows.Forms.Label
    Friend WithEvents lblFileDestinazione As System.Windows.Forms.Label
    Friend WithEvents lblFileOrigine As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVelocita As System.Windows.Forms.Label
    Friend WithEvents lblByteTrasferiti As System.Windows.Forms.Label
    Friend WithEvents lblTempoTrascorso As System.Windows.Forms.Label
    Friend WithEvents lblTempoR As System.Windows.Forms.Label
    Friend WithEvents lblVeloc As System.Windows.Forms.Label
    Friend WithEvents lblByteT As System.Windows.Forms.Label
    Friend WithEvents lblTempoT As System.Windows.Forms.Label
    Friend WithEvents lblTempoRimanente As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pb2 As ESettings_.UserPaintProgressBarExample
    Friend WithEvents pb1 As ESettings_.UserPaintProgressBarExample
    Friend WithEvents bwUpload As System.ComponentModel.BackgroundWorker
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblNumfile As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pbinfoEstraz As System.Windows.Forms.PictureBox
    Friend WithEvents lblinfoEstraz As System.Windows.Forms.Label
End Class
