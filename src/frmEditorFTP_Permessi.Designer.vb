<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP_Permessi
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFTP_Permessi))
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btSalva = New System.Windows.Forms.Button()
        Me.GBFile = New System.Windows.Forms.GroupBox()
        Me.pbFile = New System.Windows.Forms.PictureBox()
        Me.lblDimensione = New System.Windows.Forms.Label()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.btCalcolaDim = New System.Windows.Forms.Button()
        Me.lblPathFile = New System.Windows.Forms.Label()
        Me.lblSizeFile = New System.Windows.Forms.Label()
        Me.lblNomeFile = New System.Windows.Forms.Label()
        Me.GBPermessi = New System.Windows.Forms.GroupBox()
        Me.chkRicorsivo = New System.Windows.Forms.CheckBox()
        Me.lblPermessi = New System.Windows.Forms.Label()
        Me.txtOttale = New System.Windows.Forms.TextBox()
        Me.lblOttale = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chb_UID = New System.Windows.Forms.CheckBox()
        Me.chb_GID = New System.Windows.Forms.CheckBox()
        Me.chb_STICKY = New System.Windows.Forms.CheckBox()
        Me.chb_AX = New System.Windows.Forms.CheckBox()
        Me.lblProprietario = New System.Windows.Forms.Label()
        Me.chb_GX = New System.Windows.Forms.CheckBox()
        Me.lblGruppo = New System.Windows.Forms.Label()
        Me.chb_PX = New System.Windows.Forms.CheckBox()
        Me.lblAltri = New System.Windows.Forms.Label()
        Me.chb_AW = New System.Windows.Forms.CheckBox()
        Me.chb_PR = New System.Windows.Forms.CheckBox()
        Me.chb_GW = New System.Windows.Forms.CheckBox()
        Me.chb_GR = New System.Windows.Forms.CheckBox()
        Me.chb_PW = New System.Windows.Forms.CheckBox()
        Me.chb_AR = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bwPermessi = New System.ComponentModel.BackgroundWorker()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.GBFile.SuspendLayout()
        CType(Me.pbFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBPermessi.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.lblTesto.Size = New System.Drawing.Size(368, 49)
        Me.lblTesto.TabIndex = 66
        Me.lblTesto.Text = "Permessi"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(1, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(368, 5)
        Me.Panel2.TabIndex = 65
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.btChiudi)
        Me.FlowLayoutPanel2.Controls.Add(Me.btSalva)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 389)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(360, 38)
        Me.FlowLayoutPanel2.TabIndex = 70
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(273, 3)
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
        Me.btSalva.Location = New System.Drawing.Point(216, 3)
        Me.btSalva.Name = "btSalva"
        Me.btSalva.Size = New System.Drawing.Size(51, 30)
        Me.btSalva.TabIndex = 1
        Me.btSalva.Text = "SI"
        Me.btSalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btSalva.UseVisualStyleBackColor = True
        '
        'GBFile
        '
        Me.GBFile.Controls.Add(Me.pbFile)
        Me.GBFile.Controls.Add(Me.lblDimensione)
        Me.GBFile.Controls.Add(Me.lblPercorso)
        Me.GBFile.Controls.Add(Me.btCalcolaDim)
        Me.GBFile.Controls.Add(Me.lblPathFile)
        Me.GBFile.Controls.Add(Me.lblSizeFile)
        Me.GBFile.Controls.Add(Me.lblNomeFile)
        Me.GBFile.Location = New System.Drawing.Point(5, 61)
        Me.GBFile.Name = "GBFile"
        Me.GBFile.Size = New System.Drawing.Size(359, 138)
        Me.GBFile.TabIndex = 69
        Me.GBFile.TabStop = False
        Me.GBFile.Text = "File"
        '
        'pbFile
        '
        Me.pbFile.Location = New System.Drawing.Point(28, 19)
        Me.pbFile.Name = "pbFile"
        Me.pbFile.Size = New System.Drawing.Size(32, 32)
        Me.pbFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbFile.TabIndex = 10
        Me.pbFile.TabStop = False
        '
        'lblDimensione
        '
        Me.lblDimensione.AutoSize = True
        Me.lblDimensione.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDimensione.Location = New System.Drawing.Point(11, 101)
        Me.lblDimensione.Name = "lblDimensione"
        Me.lblDimensione.Size = New System.Drawing.Size(83, 17)
        Me.lblDimensione.TabIndex = 9
        Me.lblDimensione.Text = "Dimensione"
        '
        'lblPercorso
        '
        Me.lblPercorso.AutoSize = True
        Me.lblPercorso.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercorso.Location = New System.Drawing.Point(11, 69)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(63, 17)
        Me.lblPercorso.TabIndex = 8
        Me.lblPercorso.Text = "Percorso"
        '
        'btCalcolaDim
        '
        Me.btCalcolaDim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCalcolaDim.AutoSize = True
        Me.btCalcolaDim.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btCalcolaDim.FlatAppearance.BorderSize = 0
        Me.btCalcolaDim.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCalcolaDim.Location = New System.Drawing.Point(279, 96)
        Me.btCalcolaDim.Name = "btCalcolaDim"
        Me.btCalcolaDim.Size = New System.Drawing.Size(67, 27)
        Me.btCalcolaDim.TabIndex = 7
        Me.btCalcolaDim.Text = "calcola"
        Me.btCalcolaDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCalcolaDim.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btCalcolaDim.UseVisualStyleBackColor = True
        '
        'lblPathFile
        '
        Me.lblPathFile.AutoEllipsis = True
        Me.lblPathFile.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPathFile.Location = New System.Drawing.Point(106, 68)
        Me.lblPathFile.Name = "lblPathFile"
        Me.lblPathFile.Size = New System.Drawing.Size(243, 18)
        Me.lblPathFile.TabIndex = 6
        Me.lblPathFile.Text = "label1"
        Me.lblPathFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSizeFile
        '
        Me.lblSizeFile.AutoSize = True
        Me.lblSizeFile.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSizeFile.Location = New System.Drawing.Point(106, 101)
        Me.lblSizeFile.Name = "lblSizeFile"
        Me.lblSizeFile.Size = New System.Drawing.Size(50, 17)
        Me.lblSizeFile.TabIndex = 5
        Me.lblSizeFile.Text = "Label1"
        '
        'lblNomeFile
        '
        Me.lblNomeFile.AutoSize = True
        Me.lblNomeFile.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeFile.Location = New System.Drawing.Point(106, 34)
        Me.lblNomeFile.Name = "lblNomeFile"
        Me.lblNomeFile.Size = New System.Drawing.Size(50, 17)
        Me.lblNomeFile.TabIndex = 4
        Me.lblNomeFile.Text = "Label1"
        '
        'GBPermessi
        '
        Me.GBPermessi.Controls.Add(Me.chkRicorsivo)
        Me.GBPermessi.Controls.Add(Me.lblPermessi)
        Me.GBPermessi.Controls.Add(Me.txtOttale)
        Me.GBPermessi.Controls.Add(Me.lblOttale)
        Me.GBPermessi.Controls.Add(Me.TableLayoutPanel1)
        Me.GBPermessi.Location = New System.Drawing.Point(5, 197)
        Me.GBPermessi.Name = "GBPermessi"
        Me.GBPermessi.Size = New System.Drawing.Size(359, 182)
        Me.GBPermessi.TabIndex = 68
        Me.GBPermessi.TabStop = False
        Me.GBPermessi.Text = "Permessi"
        '
        'chkRicorsivo
        '
        Me.chkRicorsivo.AutoSize = True
        Me.chkRicorsivo.Location = New System.Drawing.Point(14, 157)
        Me.chkRicorsivo.Name = "chkRicorsivo"
        Me.chkRicorsivo.Size = New System.Drawing.Size(262, 21)
        Me.chkRicorsivo.TabIndex = 8
        Me.chkRicorsivo.Text = "Applicare a tutti i file e sottocartelle "
        Me.chkRicorsivo.UseVisualStyleBackColor = True
        '
        'lblPermessi
        '
        Me.lblPermessi.AutoSize = True
        Me.lblPermessi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPermessi.Location = New System.Drawing.Point(171, 128)
        Me.lblPermessi.Name = "lblPermessi"
        Me.lblPermessi.Size = New System.Drawing.Size(0, 15)
        Me.lblPermessi.TabIndex = 7
        '
        'txtOttale
        '
        Me.txtOttale.Location = New System.Drawing.Point(70, 124)
        Me.txtOttale.Name = "txtOttale"
        Me.txtOttale.Size = New System.Drawing.Size(70, 23)
        Me.txtOttale.TabIndex = 6
        '
        'lblOttale
        '
        Me.lblOttale.AutoSize = True
        Me.lblOttale.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOttale.Location = New System.Drawing.Point(11, 128)
        Me.lblOttale.Name = "lblOttale"
        Me.lblOttale.Size = New System.Drawing.Size(49, 17)
        Me.lblOttale.TabIndex = 5
        Me.lblOttale.Text = "Ottale"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chb_UID, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_GID, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_STICKY, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_AX, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProprietario, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_GX, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGruppo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_PX, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAltri, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_AW, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_PR, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_GW, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_GR, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_PW, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chb_AR, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 32)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(341, 82)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'chb_UID
        '
        Me.chb_UID.AutoSize = True
        Me.chb_UID.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_UID.Location = New System.Drawing.Point(273, 3)
        Me.chb_UID.Name = "chb_UID"
        Me.chb_UID.Size = New System.Drawing.Size(47, 19)
        Me.chb_UID.TabIndex = 63
        Me.chb_UID.Text = "UID"
        Me.chb_UID.UseVisualStyleBackColor = True
        '
        'chb_GID
        '
        Me.chb_GID.AutoSize = True
        Me.chb_GID.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_GID.Location = New System.Drawing.Point(273, 28)
        Me.chb_GID.Name = "chb_GID"
        Me.chb_GID.Size = New System.Drawing.Size(49, 19)
        Me.chb_GID.TabIndex = 64
        Me.chb_GID.Text = "GID"
        Me.chb_GID.UseVisualStyleBackColor = True
        '
        'chb_STICKY
        '
        Me.chb_STICKY.AutoSize = True
        Me.chb_STICKY.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_STICKY.Location = New System.Drawing.Point(273, 53)
        Me.chb_STICKY.Name = "chb_STICKY"
        Me.chb_STICKY.Size = New System.Drawing.Size(65, 21)
        Me.chb_STICKY.TabIndex = 65
        Me.chb_STICKY.Text = "STICKY"
        Me.chb_STICKY.UseVisualStyleBackColor = True
        '
        'chb_AX
        '
        Me.chb_AX.AutoSize = True
        Me.chb_AX.Location = New System.Drawing.Point(223, 53)
        Me.chb_AX.Name = "chb_AX"
        Me.chb_AX.Size = New System.Drawing.Size(35, 21)
        Me.chb_AX.TabIndex = 13
        Me.chb_AX.Text = "X"
        Me.chb_AX.UseVisualStyleBackColor = True
        '
        'lblProprietario
        '
        Me.lblProprietario.AutoSize = True
        Me.lblProprietario.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProprietario.Location = New System.Drawing.Point(3, 0)
        Me.lblProprietario.Name = "lblProprietario"
        Me.lblProprietario.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblProprietario.Size = New System.Drawing.Size(83, 21)
        Me.lblProprietario.TabIndex = 2
        Me.lblProprietario.Text = "Proprietario"
        '
        'chb_GX
        '
        Me.chb_GX.AutoSize = True
        Me.chb_GX.Location = New System.Drawing.Point(223, 28)
        Me.chb_GX.Name = "chb_GX"
        Me.chb_GX.Size = New System.Drawing.Size(35, 19)
        Me.chb_GX.TabIndex = 12
        Me.chb_GX.Text = "X"
        Me.chb_GX.UseVisualStyleBackColor = True
        '
        'lblGruppo
        '
        Me.lblGruppo.AutoSize = True
        Me.lblGruppo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGruppo.Location = New System.Drawing.Point(3, 25)
        Me.lblGruppo.Name = "lblGruppo"
        Me.lblGruppo.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblGruppo.Size = New System.Drawing.Size(58, 21)
        Me.lblGruppo.TabIndex = 3
        Me.lblGruppo.Text = "Gruppo"
        '
        'chb_PX
        '
        Me.chb_PX.AutoSize = True
        Me.chb_PX.Location = New System.Drawing.Point(223, 3)
        Me.chb_PX.Name = "chb_PX"
        Me.chb_PX.Size = New System.Drawing.Size(35, 19)
        Me.chb_PX.TabIndex = 11
        Me.chb_PX.Text = "X"
        Me.chb_PX.UseVisualStyleBackColor = True
        '
        'lblAltri
        '
        Me.lblAltri.AutoSize = True
        Me.lblAltri.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltri.Location = New System.Drawing.Point(3, 50)
        Me.lblAltri.Name = "lblAltri"
        Me.lblAltri.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblAltri.Size = New System.Drawing.Size(32, 21)
        Me.lblAltri.TabIndex = 4
        Me.lblAltri.Text = "Altri"
        '
        'chb_AW
        '
        Me.chb_AW.AutoSize = True
        Me.chb_AW.Location = New System.Drawing.Point(173, 53)
        Me.chb_AW.Name = "chb_AW"
        Me.chb_AW.Size = New System.Drawing.Size(40, 21)
        Me.chb_AW.TabIndex = 10
        Me.chb_AW.Text = "W"
        Me.chb_AW.UseVisualStyleBackColor = True
        '
        'chb_PR
        '
        Me.chb_PR.AutoSize = True
        Me.chb_PR.Location = New System.Drawing.Point(123, 3)
        Me.chb_PR.Name = "chb_PR"
        Me.chb_PR.Size = New System.Drawing.Size(35, 19)
        Me.chb_PR.TabIndex = 5
        Me.chb_PR.Text = "R"
        Me.chb_PR.UseVisualStyleBackColor = True
        '
        'chb_GW
        '
        Me.chb_GW.AutoSize = True
        Me.chb_GW.Location = New System.Drawing.Point(173, 28)
        Me.chb_GW.Name = "chb_GW"
        Me.chb_GW.Size = New System.Drawing.Size(40, 19)
        Me.chb_GW.TabIndex = 9
        Me.chb_GW.Text = "W"
        Me.chb_GW.UseVisualStyleBackColor = True
        '
        'chb_GR
        '
        Me.chb_GR.AutoSize = True
        Me.chb_GR.Location = New System.Drawing.Point(123, 28)
        Me.chb_GR.Name = "chb_GR"
        Me.chb_GR.Size = New System.Drawing.Size(35, 19)
        Me.chb_GR.TabIndex = 6
        Me.chb_GR.Text = "R"
        Me.chb_GR.UseVisualStyleBackColor = True
        '
        'chb_PW
        '
        Me.chb_PW.AutoSize = True
        Me.chb_PW.Location = New System.Drawing.Point(173, 3)
        Me.chb_PW.Name = "chb_PW"
        Me.chb_PW.Size = New System.Drawing.Size(40, 19)
        Me.chb_PW.TabIndex = 8
        Me.chb_PW.Text = "W"
        Me.chb_PW.UseVisualStyleBackColor = True
        '
        'chb_AR
        '
        Me.chb_AR.AutoSize = True
        Me.chb_AR.Location = New System.Drawing.Point(123, 53)
        Me.chb_AR.Name = "chb_AR"
        Me.chb_AR.Size = New System.Drawing.Size(35, 21)
        Me.chb_AR.TabIndex = 7
        Me.chb_AR.Text = "R"
        Me.chb_AR.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "dir")
        Me.ImageList1.Images.SetKeyName(1, "file")
        '
        'bwPermessi
        '
        Me.bwPermessi.WorkerReportsProgress = True
        Me.bwPermessi.WorkerSupportsCancellation = True
        '
        'frmEditorFTP_Permessi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(370, 435)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.GBFile)
        Me.Controls.Add(Me.GBPermessi)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEditorFTP_Permessi"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorFTP_Permessi"
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.GBFile.ResumeLayout(False)
        Me.GBFile.PerformLayout()
        CType(Me.pbFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBPermessi.ResumeLayout(False)
        Me.GBPermessi.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents GBFile As System.Windows.Forms.GroupBox
    Friend WithEvents GBPermessi As System.Windows.Forms.GroupBox
    Friend WithEvents chkRicorsivo As System.Windows.Forms.CheckBox
    Friend WithEvents lblPermessi As System.Windows.Forms.Label
    Friend WithEvents txtOttale As System.Windows.Forms.TextBox
    Friend WithEvents lblOttale As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chb_UID As System.Windows.Forms.CheckBox
    Friend WithEvents chb_GID As System.Windows.Forms.CheckBox
    Friend WithEvents chb_STICKY As System.Windows.Forms.CheckBox
    Friend WithEvents chb_AX As System.Windows.Forms.CheckBox
    Friend WithEvents lblProprietario As System.Windows.Forms.Label
    Friend WithEvents chb_GX As System.Windows.Forms.CheckBox
    Friend WithEvents lblGruppo As System.Windows.Forms.Label
    Friend WithEvents chb_PX As System.Windows.Forms.CheckBox
    Friend WithEvents lblAltri As System.Windows.Forms.Label
    Friend WithEvents chb_AW As System.Windows.Forms.CheckBox
    Friend WithEvents chb_PR As System.Windows.Forms.CheckBox
    Friend WithEvents chb_GW As System.Windows.Forms.CheckBox
    Friend WithEvents chb_GR As System.Windows.Forms.CheckBox
    Friend WithEvents chb_PW As System.Windows.Forms.CheckBox
    Friend WithEvents chb_AR As System.Windows.Forms.CheckBox
    Friend WithEvents pbFile As System.Windows.Forms.PictureBox
    Friend WithEvents lblDimensione As System.Windows.Forms.Label
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents btCalcolaDim As System.Windows.Forms.Button
    Friend WithEvents lblPathFile As System.Windows.Forms.Label
    Friend WithEvents lblSizeFile As System.Windows.Forms.Label
    Friend WithEvents lblNomeFile As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bwPermessi As System.ComponentModel.BackgroundWorker
End Class
