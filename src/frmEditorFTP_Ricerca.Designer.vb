<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP_Ricerca
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The form ends itself with Dispose; under Mono that leaves the other windows disabled
            ' unless the dialog is closed first.
            If disposing AndAlso Modal Then Close()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFTP_Ricerca))
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMask = New System.Windows.Forms.Label()
        Me.txtMask = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblCercaIN = New System.Windows.Forms.Label()
        Me.txtPathDir = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.olvRisultati = New BrightIdeasSoftware.ObjectListView()
        Me.OlvNomeFile = New BrightIdeasSoftware.OLVColumn()
        Me.OlvPathFile = New BrightIdeasSoftware.OLVColumn()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btStart = New System.Windows.Forms.Button()
        Me.btStop = New System.Windows.Forms.Button()
        Me.bwRicerca = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pbinfoEstraz = New System.Windows.Forms.PictureBox()
        Me.lblinfoEstraz = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.olvRisultati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.pbinfoEstraz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lblTesto.Size = New System.Drawing.Size(470, 49)
        Me.lblTesto.TabIndex = 74
        Me.lblTesto.Text = "Ricerca"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(470, 6)
        Me.Panel2.TabIndex = 73
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblMask)
        Me.Panel1.Controls.Add(Me.txtMask)
        Me.Panel1.Location = New System.Drawing.Point(11, 64)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 57)
        Me.Panel1.TabIndex = 75
        '
        'lblMask
        '
        Me.lblMask.AutoSize = True
        Me.lblMask.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMask.Location = New System.Drawing.Point(10, 5)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(40, 17)
        Me.lblMask.TabIndex = 5
        Me.lblMask.Text = "Mask"
        '
        'txtMask
        '
        Me.txtMask.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMask.Location = New System.Drawing.Point(13, 25)
        Me.txtMask.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMask.Name = "txtMask"
        Me.txtMask.Size = New System.Drawing.Size(419, 23)
        Me.txtMask.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblCercaIN)
        Me.Panel3.Controls.Add(Me.txtPathDir)
        Me.Panel3.Location = New System.Drawing.Point(11, 124)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(447, 59)
        Me.Panel3.TabIndex = 76
        '
        'lblCercaIN
        '
        Me.lblCercaIN.AutoSize = True
        Me.lblCercaIN.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCercaIN.Location = New System.Drawing.Point(10, 5)
        Me.lblCercaIN.Name = "lblCercaIN"
        Me.lblCercaIN.Size = New System.Drawing.Size(67, 17)
        Me.lblCercaIN.TabIndex = 5
        Me.lblCercaIN.Text = "Cerca in "
        '
        'txtPathDir
        '
        Me.txtPathDir.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathDir.Location = New System.Drawing.Point(13, 25)
        Me.txtPathDir.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPathDir.Name = "txtPathDir"
        Me.txtPathDir.Size = New System.Drawing.Size(419, 23)
        Me.txtPathDir.TabIndex = 4
        Me.txtPathDir.Text = "/"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.olvRisultati)
        Me.Panel4.Location = New System.Drawing.Point(11, 180)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(447, 210)
        Me.Panel4.TabIndex = 77
        '
        'olvRisultati
        '
        Me.olvRisultati.AllColumns.Add(Me.OlvNomeFile)
        Me.olvRisultati.AllColumns.Add(Me.OlvPathFile)
        Me.olvRisultati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvRisultati.BackColor = System.Drawing.Color.White
        Me.olvRisultati.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvNomeFile, Me.OlvPathFile})
        Me.olvRisultati.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvRisultati.FullRowSelect = True
        Me.olvRisultati.HideSelection = False
        Me.olvRisultati.Location = New System.Drawing.Point(13, 3)
        Me.olvRisultati.Name = "olvRisultati"
        Me.olvRisultati.ShowGroups = False
        Me.olvRisultati.Size = New System.Drawing.Size(419, 199)
        Me.olvRisultati.TabIndex = 7
        Me.olvRisultati.UseCompatibleStateImageBehavior = False
        Me.olvRisultati.View = System.Windows.Forms.View.Details
        '
        'OlvNomeFile
        '
        Me.OlvNomeFile.AspectName = "nomefile"
        Me.OlvNomeFile.IsEditable = False
        Me.OlvNomeFile.Text = "Nome File"
        Me.OlvNomeFile.Width = 177
        '
        'OlvPathFile
        '
        Me.OlvPathFile.AspectName = "pathremote"
        Me.OlvPathFile.Text = "Path File"
        Me.OlvPathFile.Width = 221
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.btChiudi)
        Me.FlowLayoutPanel2.Controls.Add(Me.btStart)
        Me.FlowLayoutPanel2.Controls.Add(Me.btStop)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(11, 426)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(447, 38)
        Me.FlowLayoutPanel2.TabIndex = 78
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(364, 3)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(80, 27)
        Me.btChiudi.TabIndex = 0
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'btStart
        '
        Me.btStart.AutoSize = True
        Me.btStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btStart.FlatAppearance.BorderSize = 0
        Me.btStart.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btStart.Image = CType(resources.GetObject("btStart.Image"), System.Drawing.Image)
        Me.btStart.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btStart.Location = New System.Drawing.Point(291, 3)
        Me.btStart.Name = "btStart"
        Me.btStart.Size = New System.Drawing.Size(67, 27)
        Me.btStart.TabIndex = 1
        Me.btStart.Text = "Start"
        Me.btStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btStart.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btStart.UseVisualStyleBackColor = True
        '
        'btStop
        '
        Me.btStop.AutoSize = True
        Me.btStop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btStop.FlatAppearance.BorderSize = 0
        Me.btStop.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btStop.Image = CType(resources.GetObject("btStop.Image"), System.Drawing.Image)
        Me.btStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btStop.Location = New System.Drawing.Point(218, 3)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(67, 27)
        Me.btStop.TabIndex = 3
        Me.btStop.Text = "Stop"
        Me.btStop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btStop.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btStop.UseVisualStyleBackColor = True
        Me.btStop.Visible = False
        '
        'bwRicerca
        '
        Me.bwRicerca.WorkerReportsProgress = True
        Me.bwRicerca.WorkerSupportsCancellation = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.pbinfoEstraz)
        Me.Panel5.Controls.Add(Me.lblinfoEstraz)
        Me.Panel5.Location = New System.Drawing.Point(11, 388)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(447, 39)
        Me.Panel5.TabIndex = 90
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
        Me.lblinfoEstraz.Size = New System.Drawing.Size(403, 18)
        Me.lblinfoEstraz.TabIndex = 86
        '
        'frmEditorFTP_Ricerca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 471)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEditorFTP_Ricerca"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorFTP_Ricerca"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.olvRisultati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.pbinfoEstraz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMask As System.Windows.Forms.Label
    Friend WithEvents txtMask As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblCercaIN As System.Windows.Forms.Label
    Friend WithEvents txtPathDir As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btStart As System.Windows.Forms.Button
    Friend WithEvents btStop As System.Windows.Forms.Button
    Friend WithEvents bwRicerca As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pbinfoEstraz As System.Windows.Forms.PictureBox
    Friend WithEvents lblinfoEstraz As System.Windows.Forms.Label
    Friend WithEvents olvRisultati As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvNomeFile As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvPathFile As BrightIdeasSoftware.OLVColumn
End Class
