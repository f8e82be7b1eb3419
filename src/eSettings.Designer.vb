Partial Class eSettings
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eSettings))
        Me.MenuStrip1_File = New System.Windows.Forms.Button()
        Me.panel_file = New System.Windows.Forms.FlowLayoutPanel()
        Me.MenuStrip1_File_LeggiDaFile = New System.Windows.Forms.Button()
        Me.MenuStrip1_File_ScriviSuFile = New System.Windows.Forms.Button()
        Me.MenuStrip1_File_LeggiDaDecoder = New System.Windows.Forms.Button()
        Me.MenuStrip1_File_ScriviSuDecoder = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti = New System.Windows.Forms.Button()
        Me.panel_Tools = New System.Windows.Forms.FlowLayoutPanel()
        Me.MenuStrip1_Strumenti_Import = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_Confronta = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_Dati = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_GestioneSatellite = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_Statistica = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_Telnet = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_Analizer = New System.Windows.Forms.Button()
        Me.MenuStrip1_Strumenti_FTP = New System.Windows.Forms.Button()
        Me.MenuStrip1_Configura = New System.Windows.Forms.Button()
        Me.panel_Configure = New System.Windows.Forms.FlowLayoutPanel()
        Me.MenuStrip1_Configura_Profili = New System.Windows.Forms.Button()
        Me.MenuStrip1_Help = New System.Windows.Forms.Button()
        Me.panel_Help = New System.Windows.Forms.FlowLayoutPanel()
        Me.MenuStrip1_Help_Guida = New System.Windows.Forms.Button()
        Me.MenuStrip1_Help_Aggiorna = New System.Windows.Forms.Button()
        Me.MenuStrip1_Help_NoteVersione = New System.Windows.Forms.Button()
        Me.MenuStrip1_Help_Info = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblixvovo = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_vers = New System.Windows.Forms.Panel()
        Me.lblversione = New System.Windows.Forms.Label()
        Me.panel_header = New System.Windows.Forms.Panel()
        Me.lblFileCaricato = New System.Windows.Forms.Label()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.bt_min = New System.Windows.Forms.Button()
        Me.bt_max = New System.Windows.Forms.Button()
        Me.pct_logo = New System.Windows.Forms.PictureBox()
        Me.MenuTool_Apri = New System.Windows.Forms.ToolStrip()
        Me.MenuTool_Open = New System.Windows.Forms.ToolStripButton()
        Me.MenuTool_Salva = New System.Windows.Forms.ToolStripButton()
        Me.MenuTool_FromDecoder = New System.Windows.Forms.ToolStripButton()
        Me.MenuTool_ToDecoder = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cbTipo = New System.Windows.Forms.ComboBox()
        Me.lblSatellite = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cbsatelliti = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.tsCerca = New System.Windows.Forms.ToolStrip()
        Me.tsCerca_Chiudi = New System.Windows.Forms.ToolStripButton()
        Me.tsCerca_Testo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsCerca_CercaGIU = New System.Windows.Forms.ToolStripButton()
        Me.tsCerca_cercaSU = New System.Windows.Forms.ToolStripButton()
        Me.tsFiltro = New System.Windows.Forms.ToolStrip()
        Me.tsFiltro_Chiudi = New System.Windows.Forms.ToolStripButton()
        Me.tsFiltro_Testo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsFiltro_Filtro = New System.Windows.Forms.ToolStripButton()
        Me.OlvListaCanali = New BrightIdeasSoftware.FastObjectListView()
        Me.OlvNomeCanale = New BrightIdeasSoftware.OLVColumn()
        Me.OlvStatus = New BrightIdeasSoftware.OLVColumn()
        Me.OlvPosSat = New BrightIdeasSoftware.OLVColumn()
        Me.OlvProvider = New BrightIdeasSoftware.OLVColumn()
        Me.OlvFrequenza = New BrightIdeasSoftware.OLVColumn()
        Me.OlvSID = New BrightIdeasSoftware.OLVColumn()
        Me.cmsListaCanali = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsListaCanali_ModificaCanale = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_CancellaCanale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaCanali_CancellaSatellite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaCanali_Blocca = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Blocca_Attiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Blocca_Disattiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Nascondi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Nascondi_Attiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Nascondi_Disattiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Criptato = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Criptato_Attiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Criptato_Disattiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaCanali_EsportaDati = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaCanali_InputIPTV = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_ImportIPTV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaCanali_Cerca = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Filtro = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaCanali_Streaming = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tss_Tot_Canali_TV = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tss_Tot_Canali_Radio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tss_Tot_Canali_Dati = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tss_Tot_Canali_IPTV = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tss_Tot_Canali_in_lista = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblListaCanali = New System.Windows.Forms.Label()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblBouquet = New System.Windows.Forms.Label()
        Me.olvListaBouquet = New BrightIdeasSoftware.FastObjectListView()
        Me.OlvBouquetName = New BrightIdeasSoftware.OLVColumn()
        Me.cmsListaBouquet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsListaBouquet_Inserisci = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaBouquet_Inserisci_TV = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaBouquet_Inserisci_Radio = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaBouquet_Modifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaBouquet_Cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaBouquet_Esporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaBouquet_Importa = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.tss_Tot_Bouquet = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblPreferiti = New System.Windows.Forms.Label()
        Me.olvListaPreferiti = New BrightIdeasSoftware.FastObjectListView()
        Me.olvPrefCanale = New BrightIdeasSoftware.OLVColumn()
        Me.olvPrefStatus = New BrightIdeasSoftware.OLVColumn()
        Me.olvPrefSat = New BrightIdeasSoftware.OLVColumn()
        Me.olvPrefSID = New BrightIdeasSoftware.OLVColumn()
        Me.olvPrefFreq = New BrightIdeasSoftware.OLVColumn()
        Me.cmsListaPreferiti = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsListaPreferiti_InserisciMarker = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_ModificaMarker = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaPreferiti_CancellaPreferiti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaPreferiti_Copia = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Taglia = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Incolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Blocca = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Blocca_Attiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Blocca_Disattiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Nascondi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Nascondi_Attiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListaPreferiti_Nascondi_Disattiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsListaPreferiti_Streaming = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.tss_Tot_CanaliPreferiti = New System.Windows.Forms.ToolStripStatusLabel()
        Me.panel_file.SuspendLayout()
        Me.panel_Tools.SuspendLayout()
        Me.panel_Configure.SuspendLayout()
        Me.panel_Help.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel_vers.SuspendLayout()
        Me.panel_header.SuspendLayout()
        CType(Me.pct_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuTool_Apri.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.tsCerca.SuspendLayout()
        Me.tsFiltro.SuspendLayout()
        CType(Me.OlvListaCanali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsListaCanali.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.olvListaBouquet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsListaBouquet.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.olvListaPreferiti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsListaPreferiti.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1_File
        '
        Me.MenuStrip1_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.MenuStrip1_File.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_File.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1_File.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_File.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_File.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1_File.ForeColor = System.Drawing.Color.White
        Me.MenuStrip1_File.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MenuStrip1_File.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1_File.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_File.Name = "MenuStrip1_File"
        Me.MenuStrip1_File.Size = New System.Drawing.Size(180, 40)
        Me.MenuStrip1_File.TabIndex = 2
        Me.MenuStrip1_File.Text = "File"
        Me.MenuStrip1_File.UseVisualStyleBackColor = False
        '
        'panel_file
        '
        Me.panel_file.AutoSize = True
        Me.panel_file.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.panel_file.Controls.Add(Me.MenuStrip1_File_LeggiDaFile)
        Me.panel_file.Controls.Add(Me.MenuStrip1_File_ScriviSuFile)
        Me.panel_file.Controls.Add(Me.MenuStrip1_File_LeggiDaDecoder)
        Me.panel_file.Controls.Add(Me.MenuStrip1_File_ScriviSuDecoder)
        Me.panel_file.Location = New System.Drawing.Point(0, 40)
        Me.panel_file.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_file.Name = "panel_file"
        Me.panel_file.Size = New System.Drawing.Size(180, 100)
        Me.panel_file.TabIndex = 4
        '
        'MenuStrip1_File_LeggiDaFile
        '
        Me.MenuStrip1_File_LeggiDaFile.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_File_LeggiDaFile.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_File_LeggiDaFile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_File_LeggiDaFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_File_LeggiDaFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_File_LeggiDaFile.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1_File_LeggiDaFile.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_File_LeggiDaFile.Name = "MenuStrip1_File_LeggiDaFile"
        Me.MenuStrip1_File_LeggiDaFile.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_File_LeggiDaFile.TabIndex = 4
        Me.MenuStrip1_File_LeggiDaFile.Text = "Leggi da file"
        Me.MenuStrip1_File_LeggiDaFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_File_LeggiDaFile.UseVisualStyleBackColor = False
        '
        'MenuStrip1_File_ScriviSuFile
        '
        Me.MenuStrip1_File_ScriviSuFile.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_File_ScriviSuFile.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_File_ScriviSuFile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_File_ScriviSuFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_File_ScriviSuFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_File_ScriviSuFile.Location = New System.Drawing.Point(0, 25)
        Me.MenuStrip1_File_ScriviSuFile.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_File_ScriviSuFile.Name = "MenuStrip1_File_ScriviSuFile"
        Me.MenuStrip1_File_ScriviSuFile.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_File_ScriviSuFile.TabIndex = 5
        Me.MenuStrip1_File_ScriviSuFile.Text = "Scrivi su file"
        Me.MenuStrip1_File_ScriviSuFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_File_ScriviSuFile.UseVisualStyleBackColor = False
        '
        'MenuStrip1_File_LeggiDaDecoder
        '
        Me.MenuStrip1_File_LeggiDaDecoder.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_File_LeggiDaDecoder.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_File_LeggiDaDecoder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_File_LeggiDaDecoder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_File_LeggiDaDecoder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_File_LeggiDaDecoder.Location = New System.Drawing.Point(0, 50)
        Me.MenuStrip1_File_LeggiDaDecoder.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_File_LeggiDaDecoder.Name = "MenuStrip1_File_LeggiDaDecoder"
        Me.MenuStrip1_File_LeggiDaDecoder.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_File_LeggiDaDecoder.TabIndex = 6
        Me.MenuStrip1_File_LeggiDaDecoder.Text = "Leggi da Decoder"
        Me.MenuStrip1_File_LeggiDaDecoder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_File_LeggiDaDecoder.UseVisualStyleBackColor = False
        '
        'MenuStrip1_File_ScriviSuDecoder
        '
        Me.MenuStrip1_File_ScriviSuDecoder.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_File_ScriviSuDecoder.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_File_ScriviSuDecoder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_File_ScriviSuDecoder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_File_ScriviSuDecoder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_File_ScriviSuDecoder.Location = New System.Drawing.Point(0, 75)
        Me.MenuStrip1_File_ScriviSuDecoder.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_File_ScriviSuDecoder.Name = "MenuStrip1_File_ScriviSuDecoder"
        Me.MenuStrip1_File_ScriviSuDecoder.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_File_ScriviSuDecoder.TabIndex = 7
        Me.MenuStrip1_File_ScriviSuDecoder.Text = "Scrivi su decoder"
        Me.MenuStrip1_File_ScriviSuDecoder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_File_ScriviSuDecoder.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti
        '
        Me.MenuStrip1_Strumenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.MenuStrip1_Strumenti.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1_Strumenti.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1_Strumenti.ForeColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti.Location = New System.Drawing.Point(0, 140)
        Me.MenuStrip1_Strumenti.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti.Name = "MenuStrip1_Strumenti"
        Me.MenuStrip1_Strumenti.Size = New System.Drawing.Size(180, 40)
        Me.MenuStrip1_Strumenti.TabIndex = 5
        Me.MenuStrip1_Strumenti.Text = "Strumenti"
        Me.MenuStrip1_Strumenti.UseVisualStyleBackColor = False
        '
        'panel_Tools
        '
        Me.panel_Tools.AutoSize = True
        Me.panel_Tools.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Import)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Confronta)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Dati)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_GestioneSatellite)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Statistica)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Telnet)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_Analizer)
        Me.panel_Tools.Controls.Add(Me.MenuStrip1_Strumenti_FTP)
        Me.panel_Tools.Location = New System.Drawing.Point(0, 180)
        Me.panel_Tools.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_Tools.Name = "panel_Tools"
        Me.panel_Tools.Size = New System.Drawing.Size(180, 200)
        Me.panel_Tools.TabIndex = 5
        '
        'MenuStrip1_Strumenti_Import
        '
        Me.MenuStrip1_Strumenti_Import.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Import.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Import.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Import.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Import.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1_Strumenti_Import.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Import.Name = "MenuStrip1_Strumenti_Import"
        Me.MenuStrip1_Strumenti_Import.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Import.TabIndex = 4
        Me.MenuStrip1_Strumenti_Import.Text = "Importa da internet"
        Me.MenuStrip1_Strumenti_Import.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Import.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_Confronta
        '
        Me.MenuStrip1_Strumenti_Confronta.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Confronta.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Confronta.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Confronta.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Confronta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Confronta.Location = New System.Drawing.Point(0, 25)
        Me.MenuStrip1_Strumenti_Confronta.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Confronta.Name = "MenuStrip1_Strumenti_Confronta"
        Me.MenuStrip1_Strumenti_Confronta.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Confronta.TabIndex = 5
        Me.MenuStrip1_Strumenti_Confronta.Text = "Confronta file"
        Me.MenuStrip1_Strumenti_Confronta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Confronta.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_Dati
        '
        Me.MenuStrip1_Strumenti_Dati.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Dati.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Dati.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Dati.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Dati.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Dati.Location = New System.Drawing.Point(0, 50)
        Me.MenuStrip1_Strumenti_Dati.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Dati.Name = "MenuStrip1_Strumenti_Dati"
        Me.MenuStrip1_Strumenti_Dati.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Dati.TabIndex = 6
        Me.MenuStrip1_Strumenti_Dati.Text = "Struttura dati"
        Me.MenuStrip1_Strumenti_Dati.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Dati.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_GestioneSatellite
        '
        Me.MenuStrip1_Strumenti_GestioneSatellite.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_GestioneSatellite.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_GestioneSatellite.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_GestioneSatellite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_GestioneSatellite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_GestioneSatellite.Location = New System.Drawing.Point(0, 75)
        Me.MenuStrip1_Strumenti_GestioneSatellite.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_GestioneSatellite.Name = "MenuStrip1_Strumenti_GestioneSatellite"
        Me.MenuStrip1_Strumenti_GestioneSatellite.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_GestioneSatellite.TabIndex = 8
        Me.MenuStrip1_Strumenti_GestioneSatellite.Text = "Gestione satellite"
        Me.MenuStrip1_Strumenti_GestioneSatellite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_GestioneSatellite.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_Statistica
        '
        Me.MenuStrip1_Strumenti_Statistica.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Statistica.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Statistica.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Statistica.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Statistica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Statistica.Location = New System.Drawing.Point(0, 100)
        Me.MenuStrip1_Strumenti_Statistica.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Statistica.Name = "MenuStrip1_Strumenti_Statistica"
        Me.MenuStrip1_Strumenti_Statistica.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Statistica.TabIndex = 7
        Me.MenuStrip1_Strumenti_Statistica.Text = "Statistica dati"
        Me.MenuStrip1_Strumenti_Statistica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Statistica.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_Telnet
        '
        Me.MenuStrip1_Strumenti_Telnet.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Telnet.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Telnet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Telnet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Telnet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Telnet.Location = New System.Drawing.Point(0, 125)
        Me.MenuStrip1_Strumenti_Telnet.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Telnet.Name = "MenuStrip1_Strumenti_Telnet"
        Me.MenuStrip1_Strumenti_Telnet.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Telnet.TabIndex = 9
        Me.MenuStrip1_Strumenti_Telnet.Text = "Telnet"
        Me.MenuStrip1_Strumenti_Telnet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Telnet.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_Analizer
        '
        Me.MenuStrip1_Strumenti_Analizer.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_Analizer.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_Analizer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_Analizer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_Analizer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_Analizer.Location = New System.Drawing.Point(0, 150)
        Me.MenuStrip1_Strumenti_Analizer.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_Analizer.Name = "MenuStrip1_Strumenti_Analizer"
        Me.MenuStrip1_Strumenti_Analizer.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_Analizer.TabIndex = 10
        Me.MenuStrip1_Strumenti_Analizer.Text = "Analizer"
        Me.MenuStrip1_Strumenti_Analizer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_Analizer.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Strumenti_FTP
        '
        Me.MenuStrip1_Strumenti_FTP.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Strumenti_FTP.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Strumenti_FTP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Strumenti_FTP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Strumenti_FTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Strumenti_FTP.Location = New System.Drawing.Point(0, 175)
        Me.MenuStrip1_Strumenti_FTP.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Strumenti_FTP.Name = "MenuStrip1_Strumenti_FTP"
        Me.MenuStrip1_Strumenti_FTP.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Strumenti_FTP.TabIndex = 11
        Me.MenuStrip1_Strumenti_FTP.Text = "FTP"
        Me.MenuStrip1_Strumenti_FTP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Strumenti_FTP.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Configura
        '
        Me.MenuStrip1_Configura.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.MenuStrip1_Configura.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Configura.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1_Configura.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Configura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Configura.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1_Configura.ForeColor = System.Drawing.Color.White
        Me.MenuStrip1_Configura.Location = New System.Drawing.Point(0, 380)
        Me.MenuStrip1_Configura.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Configura.Name = "MenuStrip1_Configura"
        Me.MenuStrip1_Configura.Size = New System.Drawing.Size(180, 40)
        Me.MenuStrip1_Configura.TabIndex = 6
        Me.MenuStrip1_Configura.Text = "Configura"
        Me.MenuStrip1_Configura.UseVisualStyleBackColor = False
        '
        'panel_Configure
        '
        Me.panel_Configure.AutoSize = True
        Me.panel_Configure.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.panel_Configure.Controls.Add(Me.MenuStrip1_Configura_Profili)
        Me.panel_Configure.Location = New System.Drawing.Point(0, 420)
        Me.panel_Configure.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_Configure.Name = "panel_Configure"
        Me.panel_Configure.Size = New System.Drawing.Size(180, 25)
        Me.panel_Configure.TabIndex = 6
        '
        'MenuStrip1_Configura_Profili
        '
        Me.MenuStrip1_Configura_Profili.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Configura_Profili.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Configura_Profili.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Configura_Profili.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Configura_Profili.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Configura_Profili.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1_Configura_Profili.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Configura_Profili.Name = "MenuStrip1_Configura_Profili"
        Me.MenuStrip1_Configura_Profili.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Configura_Profili.TabIndex = 4
        Me.MenuStrip1_Configura_Profili.Text = "Profili"
        Me.MenuStrip1_Configura_Profili.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Configura_Profili.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Help
        '
        Me.MenuStrip1_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.MenuStrip1_Help.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Help.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1_Help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Help.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1_Help.ForeColor = System.Drawing.Color.White
        Me.MenuStrip1_Help.Location = New System.Drawing.Point(0, 445)
        Me.MenuStrip1_Help.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Help.Name = "MenuStrip1_Help"
        Me.MenuStrip1_Help.Size = New System.Drawing.Size(180, 40)
        Me.MenuStrip1_Help.TabIndex = 7
        Me.MenuStrip1_Help.Text = "Aiuto"
        Me.MenuStrip1_Help.UseVisualStyleBackColor = False
        '
        'panel_Help
        '
        Me.panel_Help.AutoSize = True
        Me.panel_Help.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.panel_Help.Controls.Add(Me.MenuStrip1_Help_Guida)
        Me.panel_Help.Controls.Add(Me.MenuStrip1_Help_Aggiorna)
        Me.panel_Help.Controls.Add(Me.MenuStrip1_Help_NoteVersione)
        Me.panel_Help.Controls.Add(Me.MenuStrip1_Help_Info)
        Me.panel_Help.Location = New System.Drawing.Point(0, 485)
        Me.panel_Help.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_Help.Name = "panel_Help"
        Me.panel_Help.Size = New System.Drawing.Size(180, 100)
        Me.panel_Help.TabIndex = 7
        '
        'MenuStrip1_Help_Guida
        '
        Me.MenuStrip1_Help_Guida.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Help_Guida.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Help_Guida.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Help_Guida.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Help_Guida.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Help_Guida.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1_Help_Guida.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Help_Guida.Name = "MenuStrip1_Help_Guida"
        Me.MenuStrip1_Help_Guida.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Help_Guida.TabIndex = 4
        Me.MenuStrip1_Help_Guida.Text = "Guida"
        Me.MenuStrip1_Help_Guida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Help_Guida.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Help_Aggiorna
        '
        Me.MenuStrip1_Help_Aggiorna.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Help_Aggiorna.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Help_Aggiorna.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Help_Aggiorna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Help_Aggiorna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Help_Aggiorna.Location = New System.Drawing.Point(0, 25)
        Me.MenuStrip1_Help_Aggiorna.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Help_Aggiorna.Name = "MenuStrip1_Help_Aggiorna"
        Me.MenuStrip1_Help_Aggiorna.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Help_Aggiorna.TabIndex = 5
        Me.MenuStrip1_Help_Aggiorna.Text = "Controlla aggiornamenti"
        Me.MenuStrip1_Help_Aggiorna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Help_Aggiorna.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Help_NoteVersione
        '
        Me.MenuStrip1_Help_NoteVersione.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Help_NoteVersione.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Help_NoteVersione.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Help_NoteVersione.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Help_NoteVersione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Help_NoteVersione.Location = New System.Drawing.Point(0, 50)
        Me.MenuStrip1_Help_NoteVersione.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Help_NoteVersione.Name = "MenuStrip1_Help_NoteVersione"
        Me.MenuStrip1_Help_NoteVersione.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Help_NoteVersione.TabIndex = 6
        Me.MenuStrip1_Help_NoteVersione.Text = "Note versione"
        Me.MenuStrip1_Help_NoteVersione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Help_NoteVersione.UseVisualStyleBackColor = False
        '
        'MenuStrip1_Help_Info
        '
        Me.MenuStrip1_Help_Info.BackColor = System.Drawing.Color.White
        Me.MenuStrip1_Help_Info.FlatAppearance.BorderSize = 0
        Me.MenuStrip1_Help_Info.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1_Help_Info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.MenuStrip1_Help_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuStrip1_Help_Info.Location = New System.Drawing.Point(0, 75)
        Me.MenuStrip1_Help_Info.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1_Help_Info.Name = "MenuStrip1_Help_Info"
        Me.MenuStrip1_Help_Info.Size = New System.Drawing.Size(180, 25)
        Me.MenuStrip1_Help_Info.TabIndex = 7
        Me.MenuStrip1_Help_Info.Text = "Info sul programma"
        Me.MenuStrip1_Help_Info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuStrip1_Help_Info.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblixvovo)
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.Panel1.Controls.Add(Me.Panel_vers)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 698)
        Me.Panel1.TabIndex = 4
        '
        'lblixvovo
        '
        Me.lblixvovo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblixvovo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblixvovo.ForeColor = System.Drawing.Color.White
        Me.lblixvovo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblixvovo.Location = New System.Drawing.Point(0, 666)
        Me.lblixvovo.Name = "lblixvovo"
        Me.lblixvovo.Size = New System.Drawing.Size(180, 32)
        Me.lblixvovo.TabIndex = 8
        Me.lblixvovo.Text = "© 2018 Powered by " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ixvovo"
        Me.lblixvovo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel2.Controls.Add(Me.MenuStrip1_File)
        Me.FlowLayoutPanel2.Controls.Add(Me.panel_file)
        Me.FlowLayoutPanel2.Controls.Add(Me.MenuStrip1_Strumenti)
        Me.FlowLayoutPanel2.Controls.Add(Me.panel_Tools)
        Me.FlowLayoutPanel2.Controls.Add(Me.MenuStrip1_Configura)
        Me.FlowLayoutPanel2.Controls.Add(Me.panel_Configure)
        Me.FlowLayoutPanel2.Controls.Add(Me.MenuStrip1_Help)
        Me.FlowLayoutPanel2.Controls.Add(Me.panel_Help)
        Me.FlowLayoutPanel2.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 71)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(180, 498)
        Me.FlowLayoutPanel2.TabIndex = 7
        '
        'Panel_vers
        '
        Me.Panel_vers.Controls.Add(Me.lblversione)
        Me.Panel_vers.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_vers.Location = New System.Drawing.Point(0, 0)
        Me.Panel_vers.Name = "Panel_vers"
        Me.Panel_vers.Size = New System.Drawing.Size(180, 70)
        Me.Panel_vers.TabIndex = 0
        '
        'lblversione
        '
        Me.lblversione.AutoSize = True
        Me.lblversione.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversione.ForeColor = System.Drawing.Color.White
        Me.lblversione.Location = New System.Drawing.Point(52, 30)
        Me.lblversione.Name = "lblversione"
        Me.lblversione.Size = New System.Drawing.Size(76, 17)
        Me.lblversione.TabIndex = 12
        Me.lblversione.Text = "ver. 1.0.0.0"
        '
        'panel_header
        '
        Me.panel_header.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.panel_header.Controls.Add(Me.lblFileCaricato)
        Me.panel_header.Controls.Add(Me.bt_close)
        Me.panel_header.Controls.Add(Me.bt_min)
        Me.panel_header.Controls.Add(Me.bt_max)
        Me.panel_header.Controls.Add(Me.pct_logo)
        Me.panel_header.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel_header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panel_header.Location = New System.Drawing.Point(181, 1)
        Me.panel_header.Name = "panel_header"
        Me.panel_header.Size = New System.Drawing.Size(1018, 70)
        Me.panel_header.TabIndex = 5
        '
        'lblFileCaricato
        '
        Me.lblFileCaricato.AutoSize = True
        Me.lblFileCaricato.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileCaricato.ForeColor = System.Drawing.Color.White
        Me.lblFileCaricato.Location = New System.Drawing.Point(204, 45)
        Me.lblFileCaricato.Name = "lblFileCaricato"
        Me.lblFileCaricato.Size = New System.Drawing.Size(0, 17)
        Me.lblFileCaricato.TabIndex = 13
        '
        'bt_close
        '
        Me.bt_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_close.ForeColor = System.Drawing.Color.White
        Me.bt_close.Location = New System.Drawing.Point(988, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
        Me.bt_close.TabIndex = 11
        Me.bt_close.Text = "r"
        Me.bt_close.UseVisualStyleBackColor = True
        '
        'bt_min
        '
        Me.bt_min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_min.FlatAppearance.BorderSize = 0
        Me.bt_min.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_min.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_min.ForeColor = System.Drawing.Color.White
        Me.bt_min.Location = New System.Drawing.Point(916, 1)
        Me.bt_min.Name = "bt_min"
        Me.bt_min.Size = New System.Drawing.Size(30, 30)
        Me.bt_min.TabIndex = 10
        Me.bt_min.Text = "0"
        Me.bt_min.UseVisualStyleBackColor = True
        '
        'bt_max
        '
        Me.bt_max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_max.FlatAppearance.BorderSize = 0
        Me.bt_max.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_max.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_max.ForeColor = System.Drawing.Color.White
        Me.bt_max.Location = New System.Drawing.Point(952, 1)
        Me.bt_max.Name = "bt_max"
        Me.bt_max.Size = New System.Drawing.Size(30, 30)
        Me.bt_max.TabIndex = 9
        Me.bt_max.Text = "1"
        Me.bt_max.UseVisualStyleBackColor = True
        '
        'pct_logo
        '
        Me.pct_logo.Image = CType(resources.GetObject("pct_logo.Image"), System.Drawing.Image)
        Me.pct_logo.Location = New System.Drawing.Point(7, 7)
        Me.pct_logo.Name = "pct_logo"
        Me.pct_logo.Size = New System.Drawing.Size(194, 55)
        Me.pct_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct_logo.TabIndex = 6
        Me.pct_logo.TabStop = False
        '
        'MenuTool_Apri
        '
        Me.MenuTool_Apri.BackColor = System.Drawing.SystemColors.Control
        Me.MenuTool_Apri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuTool_Apri.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuTool_Apri.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuTool_Apri.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuTool_Apri.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuTool_Apri.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTool_Open, Me.MenuTool_Salva, Me.MenuTool_FromDecoder, Me.MenuTool_ToDecoder})
        Me.MenuTool_Apri.Location = New System.Drawing.Point(0, 3)
        Me.MenuTool_Apri.Name = "MenuTool_Apri"
        Me.MenuTool_Apri.Padding = New System.Windows.Forms.Padding(0)
        Me.MenuTool_Apri.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuTool_Apri.Size = New System.Drawing.Size(146, 39)
        Me.MenuTool_Apri.TabIndex = 10
        Me.MenuTool_Apri.Text = "ToolStrip1"
        '
        'MenuTool_Open
        '
        Me.MenuTool_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuTool_Open.Image = CType(resources.GetObject("MenuTool_Open.Image"), System.Drawing.Image)
        Me.MenuTool_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTool_Open.Name = "MenuTool_Open"
        Me.MenuTool_Open.Size = New System.Drawing.Size(36, 36)
        Me.MenuTool_Open.Text = "ToolStripButton6"
        '
        'MenuTool_Salva
        '
        Me.MenuTool_Salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuTool_Salva.Image = CType(resources.GetObject("MenuTool_Salva.Image"), System.Drawing.Image)
        Me.MenuTool_Salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTool_Salva.Name = "MenuTool_Salva"
        Me.MenuTool_Salva.Size = New System.Drawing.Size(36, 36)
        Me.MenuTool_Salva.Text = "ToolStripButton7"
        '
        'MenuTool_FromDecoder
        '
        Me.MenuTool_FromDecoder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuTool_FromDecoder.Image = CType(resources.GetObject("MenuTool_FromDecoder.Image"), System.Drawing.Image)
        Me.MenuTool_FromDecoder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTool_FromDecoder.Name = "MenuTool_FromDecoder"
        Me.MenuTool_FromDecoder.Size = New System.Drawing.Size(36, 36)
        Me.MenuTool_FromDecoder.Text = "ToolStripButton8"
        '
        'MenuTool_ToDecoder
        '
        Me.MenuTool_ToDecoder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuTool_ToDecoder.Image = CType(resources.GetObject("MenuTool_ToDecoder.Image"), System.Drawing.Image)
        Me.MenuTool_ToDecoder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTool_ToDecoder.Name = "MenuTool_ToDecoder"
        Me.MenuTool_ToDecoder.Size = New System.Drawing.Size(36, 36)
        Me.MenuTool_ToDecoder.Text = "ToolStripButton9"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel4.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(181, 71)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1018, 39)
        Me.Panel4.TabIndex = 11
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.lblTipo)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblSatellite)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel7)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(207, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(717, 32)
        Me.FlowLayoutPanel1.TabIndex = 14
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(3, 10)
        Me.lblTipo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(34, 17)
        Me.lblTipo.TabIndex = 3
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cbTipo)
        Me.Panel6.Location = New System.Drawing.Point(43, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(139, 25)
        Me.Panel6.TabIndex = 1
        '
        'cbTipo
        '
        Me.cbTipo.BackColor = System.Drawing.Color.White
        Me.cbTipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTipo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipo.FormattingEnabled = True
        Me.cbTipo.Location = New System.Drawing.Point(0, 0)
        Me.cbTipo.Margin = New System.Windows.Forms.Padding(0)
        Me.cbTipo.Name = "cbTipo"
        Me.cbTipo.Size = New System.Drawing.Size(137, 25)
        Me.cbTipo.TabIndex = 2
        '
        'lblSatellite
        '
        Me.lblSatellite.AutoSize = True
        Me.lblSatellite.BackColor = System.Drawing.Color.Transparent
        Me.lblSatellite.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSatellite.Location = New System.Drawing.Point(205, 10)
        Me.lblSatellite.Margin = New System.Windows.Forms.Padding(20, 10, 3, 0)
        Me.lblSatellite.Name = "lblSatellite"
        Me.lblSatellite.Size = New System.Drawing.Size(58, 17)
        Me.lblSatellite.TabIndex = 4
        Me.lblSatellite.Text = "Satellite"
        Me.lblSatellite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cbsatelliti)
        Me.Panel7.Location = New System.Drawing.Point(269, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(241, 25)
        Me.Panel7.TabIndex = 1
        '
        'cbsatelliti
        '
        Me.cbsatelliti.BackColor = System.Drawing.Color.White
        Me.cbsatelliti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbsatelliti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbsatelliti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbsatelliti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbsatelliti.ForeColor = System.Drawing.Color.Black
        Me.cbsatelliti.FormattingEnabled = True
        Me.cbsatelliti.Location = New System.Drawing.Point(0, 0)
        Me.cbsatelliti.Margin = New System.Windows.Forms.Padding(0)
        Me.cbsatelliti.Name = "cbsatelliti"
        Me.cbsatelliti.Size = New System.Drawing.Size(239, 25)
        Me.cbsatelliti.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.MenuTool_Apri)
        Me.Panel5.Location = New System.Drawing.Point(7, -1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(194, 41)
        Me.Panel5.TabIndex = 12
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        Me.Panel3.Location = New System.Drawing.Point(181, 109)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(1017, 587)
        Me.Panel3.TabIndex = 14
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(10, 10)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.OlvListaCanali)
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Size = New System.Drawing.Size(997, 567)
        Me.SplitContainer1.SplitterDistance = 625
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel10)
        Me.Panel11.Location = New System.Drawing.Point(654, 519)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(0, 0)
        Me.Panel11.TabIndex = 6
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.tsCerca)
        Me.Panel10.Controls.Add(Me.tsFiltro)
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(255, 64)
        Me.Panel10.TabIndex = 20
        '
        'tsCerca
        '
        Me.tsCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsCerca.BackColor = System.Drawing.SystemColors.Control
        Me.tsCerca.Dock = System.Windows.Forms.DockStyle.None
        Me.tsCerca.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCerca.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCerca.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCerca_Chiudi, Me.tsCerca_Testo, Me.tsCerca_CercaGIU, Me.tsCerca_cercaSU})
        Me.tsCerca.Location = New System.Drawing.Point(0, 0)
        Me.tsCerca.Name = "tsCerca"
        Me.tsCerca.Size = New System.Drawing.Size(224, 25)
        Me.tsCerca.TabIndex = 3
        Me.tsCerca.Text = "ToolStrip1"
        '
        'tsCerca_Chiudi
        '
        Me.tsCerca_Chiudi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCerca_Chiudi.Image = CType(resources.GetObject("tsCerca_Chiudi.Image"), System.Drawing.Image)
        Me.tsCerca_Chiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCerca_Chiudi.Name = "tsCerca_Chiudi"
        Me.tsCerca_Chiudi.Size = New System.Drawing.Size(23, 22)
        Me.tsCerca_Chiudi.Text = "ToolStripButton1"
        '
        'tsCerca_Testo
        '
        Me.tsCerca_Testo.BackColor = System.Drawing.Color.AliceBlue
        Me.tsCerca_Testo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsCerca_Testo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCerca_Testo.Name = "tsCerca_Testo"
        Me.tsCerca_Testo.Size = New System.Drawing.Size(150, 25)
        ' Under Mono the bar sizes a hosted text box from its text, empty at layout: the minimum
        ' size keeps the box as wide as its item, and the bar's button out of the overflow.
        Me.tsCerca_Testo.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'tsCerca_CercaGIU
        '
        Me.tsCerca_CercaGIU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCerca_CercaGIU.Image = CType(resources.GetObject("tsCerca_CercaGIU.Image"), System.Drawing.Image)
        Me.tsCerca_CercaGIU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCerca_CercaGIU.Name = "tsCerca_CercaGIU"
        Me.tsCerca_CercaGIU.Size = New System.Drawing.Size(23, 22)
        Me.tsCerca_CercaGIU.Text = "ToolStripButton2"
        '
        'tsCerca_cercaSU
        '
        Me.tsCerca_cercaSU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCerca_cercaSU.Image = CType(resources.GetObject("tsCerca_cercaSU.Image"), System.Drawing.Image)
        Me.tsCerca_cercaSU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCerca_cercaSU.Name = "tsCerca_cercaSU"
        Me.tsCerca_cercaSU.Size = New System.Drawing.Size(23, 22)
        Me.tsCerca_cercaSU.Text = "ToolStripButton3"
        '
        'tsFiltro
        '
        Me.tsFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.tsFiltro.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFiltro.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFiltro.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFiltro_Chiudi, Me.tsFiltro_Testo, Me.tsFiltro_Filtro})
        Me.tsFiltro.Location = New System.Drawing.Point(0, 0)
        Me.tsFiltro.Name = "tsFiltro"
        Me.tsFiltro.Size = New System.Drawing.Size(255, 25)
        Me.tsFiltro.TabIndex = 4
        Me.tsFiltro.Text = "ToolStrip2"
        '
        'tsFiltro_Chiudi
        '
        Me.tsFiltro_Chiudi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltro_Chiudi.Image = CType(resources.GetObject("tsFiltro_Chiudi.Image"), System.Drawing.Image)
        Me.tsFiltro_Chiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltro_Chiudi.Name = "tsFiltro_Chiudi"
        Me.tsFiltro_Chiudi.Size = New System.Drawing.Size(23, 22)
        Me.tsFiltro_Chiudi.Text = "ToolStripButton1"
        '
        'tsFiltro_Testo
        '
        Me.tsFiltro_Testo.BackColor = System.Drawing.Color.AliceBlue
        Me.tsFiltro_Testo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsFiltro_Testo.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFiltro_Testo.Name = "tsFiltro_Testo"
        Me.tsFiltro_Testo.Size = New System.Drawing.Size(150, 25)
        ' Under Mono the bar sizes a hosted text box from its text, empty at layout: the minimum
        ' size keeps the box as wide as its item, and the bar's button out of the overflow.
        Me.tsFiltro_Testo.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'tsFiltro_Filtro
        '
        Me.tsFiltro_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltro_Filtro.Image = CType(resources.GetObject("tsFiltro_Filtro.Image"), System.Drawing.Image)
        Me.tsFiltro_Filtro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltro_Filtro.Name = "tsFiltro_Filtro"
        Me.tsFiltro_Filtro.Size = New System.Drawing.Size(23, 22)
        Me.tsFiltro_Filtro.Text = "ToolStripButton2"
        '
        'OlvListaCanali
        '
        Me.OlvListaCanali.AllColumns.Add(Me.OlvNomeCanale)
        Me.OlvListaCanali.AllColumns.Add(Me.OlvStatus)
        Me.OlvListaCanali.AllColumns.Add(Me.OlvPosSat)
        Me.OlvListaCanali.AllColumns.Add(Me.OlvProvider)
        Me.OlvListaCanali.AllColumns.Add(Me.OlvFrequenza)
        Me.OlvListaCanali.AllColumns.Add(Me.OlvSID)
        Me.OlvListaCanali.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.OlvListaCanali.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvNomeCanale, Me.OlvStatus, Me.OlvPosSat, Me.OlvProvider, Me.OlvFrequenza, Me.OlvSID})
        Me.OlvListaCanali.ContextMenuStrip = Me.cmsListaCanali
        Me.OlvListaCanali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OlvListaCanali.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OlvListaCanali.FullRowSelect = True
        Me.OlvListaCanali.HasCollapsibleGroups = False
        Me.OlvListaCanali.HeaderWordWrap = True
        Me.OlvListaCanali.HideSelection = False
        Me.OlvListaCanali.Location = New System.Drawing.Point(0, 37)
        Me.OlvListaCanali.Name = "OlvListaCanali"
        Me.OlvListaCanali.ShowGroups = False
        Me.OlvListaCanali.ShowImagesOnSubItems = True
        Me.OlvListaCanali.Size = New System.Drawing.Size(625, 508)
        Me.OlvListaCanali.SmallImageList = Me.ImageList2
        Me.OlvListaCanali.TabIndex = 5
        Me.OlvListaCanali.UnfocusedHighlightForegroundColor = System.Drawing.Color.White
        Me.OlvListaCanali.UseAlternatingBackColors = True
        Me.OlvListaCanali.UseCompatibleStateImageBehavior = False
        Me.OlvListaCanali.UseFilterIndicator = True
        Me.OlvListaCanali.UseFiltering = True
        Me.OlvListaCanali.View = System.Windows.Forms.View.Details
        Me.OlvListaCanali.VirtualMode = True
        '
        'OlvNomeCanale
        '
        Me.OlvNomeCanale.AspectName = "NomeCanale"
        Me.OlvNomeCanale.MaximumWidth = 200
        Me.OlvNomeCanale.MinimumWidth = 200
        Me.OlvNomeCanale.Text = "Canale"
        Me.OlvNomeCanale.Width = 200
        '
        'OlvStatus
        '
        Me.OlvStatus.AspectName = ""
        Me.OlvStatus.MaximumWidth = 90
        Me.OlvStatus.MinimumWidth = 90
        Me.OlvStatus.Sortable = False
        Me.OlvStatus.Text = ""
        Me.OlvStatus.Width = 90
        '
        'OlvPosSat
        '
        Me.OlvPosSat.AspectName = "wpossat"
        Me.OlvPosSat.MaximumWidth = 60
        Me.OlvPosSat.MinimumWidth = 60
        Me.OlvPosSat.Sortable = False
        Me.OlvPosSat.Text = "Satellite"
        '
        'OlvProvider
        '
        Me.OlvProvider.AspectName = "Provider"
        Me.OlvProvider.MaximumWidth = 150
        Me.OlvProvider.MinimumWidth = 150
        Me.OlvProvider.Text = "Provider"
        Me.OlvProvider.Width = 150
        '
        'OlvFrequenza
        '
        Me.OlvFrequenza.AspectName = ""
        Me.OlvFrequenza.Sortable = False
        Me.OlvFrequenza.Text = "Frequenza"
        Me.OlvFrequenza.Width = 160
        '
        'OlvSID
        '
        Me.OlvSID.AspectName = "SID"
        Me.OlvSID.FillsFreeSpace = True
        Me.OlvSID.Sortable = False
        Me.OlvSID.Text = "SID"
        '
        'cmsListaCanali
        '
        Me.cmsListaCanali.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsListaCanali.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaCanali_ModificaCanale, Me.cmsListaCanali_CancellaCanale, Me.ToolStripSeparator3, Me.cmsListaCanali_CancellaSatellite, Me.ToolStripSeparator4, Me.cmsListaCanali_Blocca, Me.cmsListaCanali_Nascondi, Me.cmsListaCanali_Criptato, Me.ToolStripSeparator5, Me.cmsListaCanali_EsportaDati, Me.ToolStripSeparator6, Me.cmsListaCanali_InputIPTV, Me.cmsListaCanali_ImportIPTV, Me.ToolStripSeparator12, Me.cmsListaCanali_Cerca, Me.cmsListaCanali_Filtro, Me.cmsListaCanali_Streaming})
        Me.cmsListaCanali.Name = "cmsListaCanali"
        Me.cmsListaCanali.Size = New System.Drawing.Size(247, 346)
        '
        'cmsListaCanali_ModificaCanale
        '
        Me.cmsListaCanali_ModificaCanale.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_ModificaCanale.Image = CType(resources.GetObject("cmsListaCanali_ModificaCanale.Image"), System.Drawing.Image)
        Me.cmsListaCanali_ModificaCanale.Name = "cmsListaCanali_ModificaCanale"
        Me.cmsListaCanali_ModificaCanale.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_ModificaCanale.Text = "Modifica canale"
        '
        'cmsListaCanali_CancellaCanale
        '
        Me.cmsListaCanali_CancellaCanale.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_CancellaCanale.Image = CType(resources.GetObject("cmsListaCanali_CancellaCanale.Image"), System.Drawing.Image)
        Me.cmsListaCanali_CancellaCanale.Name = "cmsListaCanali_CancellaCanale"
        Me.cmsListaCanali_CancellaCanale.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.cmsListaCanali_CancellaCanale.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_CancellaCanale.Text = "Cancella canale"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(243, 6)
        '
        'cmsListaCanali_CancellaSatellite
        '
        Me.cmsListaCanali_CancellaSatellite.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_CancellaSatellite.Image = CType(resources.GetObject("cmsListaCanali_CancellaSatellite.Image"), System.Drawing.Image)
        Me.cmsListaCanali_CancellaSatellite.Name = "cmsListaCanali_CancellaSatellite"
        Me.cmsListaCanali_CancellaSatellite.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_CancellaSatellite.Text = "Cancella satellite"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(243, 6)
        '
        'cmsListaCanali_Blocca
        '
        Me.cmsListaCanali_Blocca.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaCanali_Blocca_Attiva, Me.cmsListaCanali_Blocca_Disattiva})
        Me.cmsListaCanali_Blocca.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Blocca.Image = CType(resources.GetObject("cmsListaCanali_Blocca.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Blocca.Name = "cmsListaCanali_Blocca"
        Me.cmsListaCanali_Blocca.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Blocca.Text = "Blocca (parental)"
        '
        'cmsListaCanali_Blocca_Attiva
        '
        Me.cmsListaCanali_Blocca_Attiva.Image = CType(resources.GetObject("cmsListaCanali_Blocca_Attiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Blocca_Attiva.Name = "cmsListaCanali_Blocca_Attiva"
        Me.cmsListaCanali_Blocca_Attiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Blocca_Attiva.Text = "Attiva"
        '
        'cmsListaCanali_Blocca_Disattiva
        '
        Me.cmsListaCanali_Blocca_Disattiva.Image = CType(resources.GetObject("cmsListaCanali_Blocca_Disattiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Blocca_Disattiva.Name = "cmsListaCanali_Blocca_Disattiva"
        Me.cmsListaCanali_Blocca_Disattiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Blocca_Disattiva.Text = "Disattiva"
        '
        'cmsListaCanali_Nascondi
        '
        Me.cmsListaCanali_Nascondi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaCanali_Nascondi_Attiva, Me.cmsListaCanali_Nascondi_Disattiva})
        Me.cmsListaCanali_Nascondi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Nascondi.Image = CType(resources.GetObject("cmsListaCanali_Nascondi.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Nascondi.Name = "cmsListaCanali_Nascondi"
        Me.cmsListaCanali_Nascondi.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Nascondi.Text = "Nascondi"
        '
        'cmsListaCanali_Nascondi_Attiva
        '
        Me.cmsListaCanali_Nascondi_Attiva.Image = CType(resources.GetObject("cmsListaCanali_Nascondi_Attiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Nascondi_Attiva.Name = "cmsListaCanali_Nascondi_Attiva"
        Me.cmsListaCanali_Nascondi_Attiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Nascondi_Attiva.Text = "Attiva"
        '
        'cmsListaCanali_Nascondi_Disattiva
        '
        Me.cmsListaCanali_Nascondi_Disattiva.Image = CType(resources.GetObject("cmsListaCanali_Nascondi_Disattiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Nascondi_Disattiva.Name = "cmsListaCanali_Nascondi_Disattiva"
        Me.cmsListaCanali_Nascondi_Disattiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Nascondi_Disattiva.Text = "Disattiva"
        '
        'cmsListaCanali_Criptato
        '
        Me.cmsListaCanali_Criptato.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaCanali_Criptato_Attiva, Me.cmsListaCanali_Criptato_Disattiva})
        Me.cmsListaCanali_Criptato.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Criptato.Image = CType(resources.GetObject("cmsListaCanali_Criptato.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Criptato.Name = "cmsListaCanali_Criptato"
        Me.cmsListaCanali_Criptato.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Criptato.Text = "Criptato"
        '
        'cmsListaCanali_Criptato_Attiva
        '
        Me.cmsListaCanali_Criptato_Attiva.Image = CType(resources.GetObject("cmsListaCanali_Criptato_Attiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Criptato_Attiva.Name = "cmsListaCanali_Criptato_Attiva"
        Me.cmsListaCanali_Criptato_Attiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Criptato_Attiva.Text = "Attiva"
        '
        'cmsListaCanali_Criptato_Disattiva
        '
        Me.cmsListaCanali_Criptato_Disattiva.Image = CType(resources.GetObject("cmsListaCanali_Criptato_Disattiva.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Criptato_Disattiva.Name = "cmsListaCanali_Criptato_Disattiva"
        Me.cmsListaCanali_Criptato_Disattiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaCanali_Criptato_Disattiva.Text = "Disattiva"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(243, 6)
        '
        'cmsListaCanali_EsportaDati
        '
        Me.cmsListaCanali_EsportaDati.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_EsportaDati.Image = CType(resources.GetObject("cmsListaCanali_EsportaDati.Image"), System.Drawing.Image)
        Me.cmsListaCanali_EsportaDati.Name = "cmsListaCanali_EsportaDati"
        Me.cmsListaCanali_EsportaDati.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_EsportaDati.Text = "Esporta dati"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(243, 6)
        '
        'cmsListaCanali_InputIPTV
        '
        Me.cmsListaCanali_InputIPTV.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_InputIPTV.Image = CType(resources.GetObject("cmsListaCanali_InputIPTV.Image"), System.Drawing.Image)
        Me.cmsListaCanali_InputIPTV.Name = "cmsListaCanali_InputIPTV"
        Me.cmsListaCanali_InputIPTV.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_InputIPTV.Text = "Aggiungi canale IPTV"
        '
        'cmsListaCanali_ImportIPTV
        '
        Me.cmsListaCanali_ImportIPTV.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_ImportIPTV.Image = CType(resources.GetObject("cmsListaCanali_ImportIPTV.Image"), System.Drawing.Image)
        Me.cmsListaCanali_ImportIPTV.Name = "cmsListaCanali_ImportIPTV"
        Me.cmsListaCanali_ImportIPTV.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_ImportIPTV.Text = "Importa IPTV (da file m3u)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(243, 6)
        '
        'cmsListaCanali_Cerca
        '
        Me.cmsListaCanali_Cerca.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Cerca.Image = CType(resources.GetObject("cmsListaCanali_Cerca.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Cerca.Name = "cmsListaCanali_Cerca"
        Me.cmsListaCanali_Cerca.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.cmsListaCanali_Cerca.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Cerca.Text = "Cerca"
        '
        'cmsListaCanali_Filtro
        '
        Me.cmsListaCanali_Filtro.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Filtro.Image = CType(resources.GetObject("cmsListaCanali_Filtro.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Filtro.Name = "cmsListaCanali_Filtro"
        Me.cmsListaCanali_Filtro.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Filtro.Text = "Filtro"
        '
        'cmsListaCanali_Streaming
        '
        Me.cmsListaCanali_Streaming.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaCanali_Streaming.Image = CType(resources.GetObject("cmsListaCanali_Streaming.Image"), System.Drawing.Image)
        Me.cmsListaCanali_Streaming.Name = "cmsListaCanali_Streaming"
        Me.cmsListaCanali_Streaming.Size = New System.Drawing.Size(246, 26)
        Me.cmsListaCanali_Streaming.Text = "Streaming"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "TV")
        Me.ImageList2.Images.SetKeyName(1, "radio")
        Me.ImageList2.Images.SetKeyName(2, "vuoto")
        Me.ImageList2.Images.SetKeyName(3, "HD")
        Me.ImageList2.Images.SetKeyName(4, "lock")
        Me.ImageList2.Images.SetKeyName(5, "skip")
        Me.ImageList2.Images.SetKeyName(6, "dati")
        Me.ImageList2.Images.SetKeyName(7, "tunerA")
        Me.ImageList2.Images.SetKeyName(8, "tunerB")
        Me.ImageList2.Images.SetKeyName(9, "criptato")
        Me.ImageList2.Images.SetKeyName(10, "TVBouquet")
        Me.ImageList2.Images.SetKeyName(11, "RadioBouquet")
        Me.ImageList2.Images.SetKeyName(12, "iptv")
        Me.ImageList2.Images.SetKeyName(13, "u4K")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tss_Tot_Canali_TV, Me.tss_Tot_Canali_Radio, Me.tss_Tot_Canali_Dati, Me.tss_Tot_Canali_IPTV, Me.ToolStripStatusLabel1, Me.tss_Tot_Canali_in_lista})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 545)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(625, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tss_Tot_Canali_TV
        '
        Me.tss_Tot_Canali_TV.Image = CType(resources.GetObject("tss_Tot_Canali_TV.Image"), System.Drawing.Image)
        Me.tss_Tot_Canali_TV.Name = "tss_Tot_Canali_TV"
        Me.tss_Tot_Canali_TV.Size = New System.Drawing.Size(30, 17)
        Me.tss_Tot_Canali_TV.Text = "0"
        '
        'tss_Tot_Canali_Radio
        '
        Me.tss_Tot_Canali_Radio.Image = CType(resources.GetObject("tss_Tot_Canali_Radio.Image"), System.Drawing.Image)
        Me.tss_Tot_Canali_Radio.Name = "tss_Tot_Canali_Radio"
        Me.tss_Tot_Canali_Radio.Size = New System.Drawing.Size(30, 17)
        Me.tss_Tot_Canali_Radio.Text = "0"
        '
        'tss_Tot_Canali_Dati
        '
        Me.tss_Tot_Canali_Dati.Image = CType(resources.GetObject("tss_Tot_Canali_Dati.Image"), System.Drawing.Image)
        Me.tss_Tot_Canali_Dati.Name = "tss_Tot_Canali_Dati"
        Me.tss_Tot_Canali_Dati.Size = New System.Drawing.Size(30, 17)
        Me.tss_Tot_Canali_Dati.Text = "0"
        Me.tss_Tot_Canali_Dati.Visible = False
        '
        'tss_Tot_Canali_IPTV
        '
        Me.tss_Tot_Canali_IPTV.Image = CType(resources.GetObject("tss_Tot_Canali_IPTV.Image"), System.Drawing.Image)
        Me.tss_Tot_Canali_IPTV.Name = "tss_Tot_Canali_IPTV"
        Me.tss_Tot_Canali_IPTV.Size = New System.Drawing.Size(30, 17)
        Me.tss_Tot_Canali_IPTV.Text = "0"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabel1.Text = "      in lista"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tss_Tot_Canali_in_lista
        '
        Me.tss_Tot_Canali_in_lista.Name = "tss_Tot_Canali_in_lista"
        Me.tss_Tot_Canali_in_lista.Size = New System.Drawing.Size(14, 17)
        Me.tss_Tot_Canali_in_lista.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lblListaCanali)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(625, 37)
        Me.Panel2.TabIndex = 2
        '
        'lblListaCanali
        '
        Me.lblListaCanali.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblListaCanali.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListaCanali.ForeColor = System.Drawing.Color.White
        Me.lblListaCanali.Location = New System.Drawing.Point(0, 0)
        Me.lblListaCanali.Name = "lblListaCanali"
        Me.lblListaCanali.Size = New System.Drawing.Size(625, 31)
        Me.lblListaCanali.TabIndex = 2
        Me.lblListaCanali.Text = "Lista canali"
        Me.lblListaCanali.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel8)
        Me.SplitContainer4.Panel1.Controls.Add(Me.olvListaBouquet)
        Me.SplitContainer4.Panel1.Controls.Add(Me.StatusStrip4)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Panel9)
        Me.SplitContainer4.Panel2.Controls.Add(Me.olvListaPreferiti)
        Me.SplitContainer4.Panel2.Controls.Add(Me.StatusStrip5)
        Me.SplitContainer4.Size = New System.Drawing.Size(368, 567)
        Me.SplitContainer4.SplitterDistance = 264
        Me.SplitContainer4.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel8.Controls.Add(Me.lblBouquet)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(368, 37)
        Me.Panel8.TabIndex = 7
        '
        'lblBouquet
        '
        Me.lblBouquet.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBouquet.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBouquet.ForeColor = System.Drawing.Color.White
        Me.lblBouquet.Location = New System.Drawing.Point(0, 0)
        Me.lblBouquet.Name = "lblBouquet"
        Me.lblBouquet.Size = New System.Drawing.Size(368, 31)
        Me.lblBouquet.TabIndex = 2
        Me.lblBouquet.Text = "Bouquet"
        Me.lblBouquet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'olvListaBouquet
        '
        Me.olvListaBouquet.AllColumns.Add(Me.OlvBouquetName)
        Me.olvListaBouquet.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaBouquet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvListaBouquet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvBouquetName})
        Me.olvListaBouquet.ContextMenuStrip = Me.cmsListaBouquet
        Me.olvListaBouquet.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvListaBouquet.FullRowSelect = True
        Me.olvListaBouquet.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.olvListaBouquet.Location = New System.Drawing.Point(0, 37)
        Me.olvListaBouquet.Name = "olvListaBouquet"
        Me.olvListaBouquet.ShowGroups = False
        Me.olvListaBouquet.ShowImagesOnSubItems = True
        Me.olvListaBouquet.ShowSortIndicators = False
        Me.olvListaBouquet.Size = New System.Drawing.Size(367, 206)
        Me.olvListaBouquet.SmallImageList = Me.ImageList2
        Me.olvListaBouquet.SortGroupItemsByPrimaryColumn = False
        Me.olvListaBouquet.TabIndex = 6
        Me.olvListaBouquet.UseAlternatingBackColors = True
        Me.olvListaBouquet.UseCompatibleStateImageBehavior = False
        Me.olvListaBouquet.View = System.Windows.Forms.View.Details
        Me.olvListaBouquet.VirtualMode = True
        '
        'OlvBouquetName
        '
        Me.OlvBouquetName.AspectName = "BouquetName"
        Me.OlvBouquetName.AutoCompleteEditor = False
        Me.OlvBouquetName.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.OlvBouquetName.FillsFreeSpace = True
        Me.OlvBouquetName.IsEditable = False
        Me.OlvBouquetName.Text = "Bouquet"
        Me.OlvBouquetName.Width = 100
        '
        'cmsListaBouquet
        '
        Me.cmsListaBouquet.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsListaBouquet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaBouquet_Inserisci, Me.cmsListaBouquet_Modifica, Me.cmsListaBouquet_Cancella, Me.ToolStripSeparator7, Me.cmsListaBouquet_Esporta, Me.cmsListaBouquet_Importa})
        Me.cmsListaBouquet.Name = "cmsListaBouquet"
        Me.cmsListaBouquet.Size = New System.Drawing.Size(249, 140)
        '
        'cmsListaBouquet_Inserisci
        '
        Me.cmsListaBouquet_Inserisci.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaBouquet_Inserisci_TV, Me.cmsListaBouquet_Inserisci_Radio})
        Me.cmsListaBouquet_Inserisci.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet_Inserisci.Image = CType(resources.GetObject("cmsListaBouquet_Inserisci.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Inserisci.Name = "cmsListaBouquet_Inserisci"
        Me.cmsListaBouquet_Inserisci.Size = New System.Drawing.Size(248, 26)
        Me.cmsListaBouquet_Inserisci.Text = "Inserisci bouquet"
        '
        'cmsListaBouquet_Inserisci_TV
        '
        Me.cmsListaBouquet_Inserisci_TV.Image = CType(resources.GetObject("cmsListaBouquet_Inserisci_TV.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Inserisci_TV.Name = "cmsListaBouquet_Inserisci_TV"
        Me.cmsListaBouquet_Inserisci_TV.Size = New System.Drawing.Size(114, 22)
        Me.cmsListaBouquet_Inserisci_TV.Text = "TV"
        '
        'cmsListaBouquet_Inserisci_Radio
        '
        Me.cmsListaBouquet_Inserisci_Radio.Image = CType(resources.GetObject("cmsListaBouquet_Inserisci_Radio.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Inserisci_Radio.Name = "cmsListaBouquet_Inserisci_Radio"
        Me.cmsListaBouquet_Inserisci_Radio.Size = New System.Drawing.Size(114, 22)
        Me.cmsListaBouquet_Inserisci_Radio.Text = "Radio"
        '
        'cmsListaBouquet_Modifica
        '
        Me.cmsListaBouquet_Modifica.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet_Modifica.Image = CType(resources.GetObject("cmsListaBouquet_Modifica.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Modifica.Name = "cmsListaBouquet_Modifica"
        Me.cmsListaBouquet_Modifica.Size = New System.Drawing.Size(248, 26)
        Me.cmsListaBouquet_Modifica.Text = "Modifica bouquet"
        '
        'cmsListaBouquet_Cancella
        '
        Me.cmsListaBouquet_Cancella.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet_Cancella.Image = CType(resources.GetObject("cmsListaBouquet_Cancella.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Cancella.Name = "cmsListaBouquet_Cancella"
        Me.cmsListaBouquet_Cancella.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.cmsListaBouquet_Cancella.Size = New System.Drawing.Size(248, 26)
        Me.cmsListaBouquet_Cancella.Text = "Cancella bouquet"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(245, 6)
        '
        'cmsListaBouquet_Esporta
        '
        Me.cmsListaBouquet_Esporta.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet_Esporta.Image = CType(resources.GetObject("cmsListaBouquet_Esporta.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Esporta.Name = "cmsListaBouquet_Esporta"
        Me.cmsListaBouquet_Esporta.Size = New System.Drawing.Size(248, 26)
        Me.cmsListaBouquet_Esporta.Text = "Esporta bouquet"
        '
        'cmsListaBouquet_Importa
        '
        Me.cmsListaBouquet_Importa.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaBouquet_Importa.Image = CType(resources.GetObject("cmsListaBouquet_Importa.Image"), System.Drawing.Image)
        Me.cmsListaBouquet_Importa.Name = "cmsListaBouquet_Importa"
        Me.cmsListaBouquet_Importa.Size = New System.Drawing.Size(248, 26)
        Me.cmsListaBouquet_Importa.Text = "Importa bouquet"
        '
        'StatusStrip4
        '
        Me.StatusStrip4.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip4.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tss_Tot_Bouquet})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 242)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(368, 22)
        Me.StatusStrip4.SizingGrip = False
        Me.StatusStrip4.TabIndex = 5
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'tss_Tot_Bouquet
        '
        Me.tss_Tot_Bouquet.Image = CType(resources.GetObject("tss_Tot_Bouquet.Image"), System.Drawing.Image)
        Me.tss_Tot_Bouquet.Name = "tss_Tot_Bouquet"
        Me.tss_Tot_Bouquet.Size = New System.Drawing.Size(30, 17)
        Me.tss_Tot_Bouquet.Text = "0"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Panel9.Controls.Add(Me.lblPreferiti)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(368, 37)
        Me.Panel9.TabIndex = 19
        '
        'lblPreferiti
        '
        Me.lblPreferiti.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPreferiti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreferiti.ForeColor = System.Drawing.Color.White
        Me.lblPreferiti.Location = New System.Drawing.Point(0, 0)
        Me.lblPreferiti.Name = "lblPreferiti"
        Me.lblPreferiti.Size = New System.Drawing.Size(368, 29)
        Me.lblPreferiti.TabIndex = 2
        Me.lblPreferiti.Text = "Preferiti"
        Me.lblPreferiti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'olvListaPreferiti
        '
        Me.olvListaPreferiti.AllColumns.Add(Me.olvPrefCanale)
        Me.olvListaPreferiti.AllColumns.Add(Me.olvPrefStatus)
        Me.olvListaPreferiti.AllColumns.Add(Me.olvPrefSat)
        Me.olvListaPreferiti.AllColumns.Add(Me.olvPrefSID)
        Me.olvListaPreferiti.AllColumns.Add(Me.olvPrefFreq)
        Me.olvListaPreferiti.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaPreferiti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvListaPreferiti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvPrefCanale, Me.olvPrefStatus, Me.olvPrefSat, Me.olvPrefSID, Me.olvPrefFreq})
        Me.olvListaPreferiti.ContextMenuStrip = Me.cmsListaPreferiti
        Me.olvListaPreferiti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvListaPreferiti.FullRowSelect = True
        Me.olvListaPreferiti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.olvListaPreferiti.Location = New System.Drawing.Point(0, 37)
        Me.olvListaPreferiti.Name = "olvListaPreferiti"
        Me.olvListaPreferiti.ShowGroups = False
        Me.olvListaPreferiti.ShowImagesOnSubItems = True
        Me.olvListaPreferiti.Size = New System.Drawing.Size(367, 240)
        Me.olvListaPreferiti.SmallImageList = Me.ImageList2
        Me.olvListaPreferiti.TabIndex = 18
        Me.olvListaPreferiti.UnfocusedHighlightBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.olvListaPreferiti.UnfocusedHighlightForegroundColor = System.Drawing.Color.White
        Me.olvListaPreferiti.UseAlternatingBackColors = True
        Me.olvListaPreferiti.UseCompatibleStateImageBehavior = False
        Me.olvListaPreferiti.View = System.Windows.Forms.View.Details
        Me.olvListaPreferiti.VirtualMode = True
        '
        'olvPrefCanale
        '
        Me.olvPrefCanale.AspectName = "NomeCanale"
        Me.olvPrefCanale.MaximumWidth = 200
        Me.olvPrefCanale.MinimumWidth = 200
        Me.olvPrefCanale.Text = "Canale"
        Me.olvPrefCanale.Width = 200
        '
        'olvPrefStatus
        '
        Me.olvPrefStatus.AspectName = ""
        Me.olvPrefStatus.MaximumWidth = 90
        Me.olvPrefStatus.MinimumWidth = 90
        Me.olvPrefStatus.Text = ""
        Me.olvPrefStatus.Width = 90
        '
        'olvPrefSat
        '
        Me.olvPrefSat.AspectName = "possat"
        Me.olvPrefSat.MaximumWidth = 60
        Me.olvPrefSat.MinimumWidth = 60
        Me.olvPrefSat.Text = "Satellite"
        '
        'olvPrefSID
        '
        Me.olvPrefSID.AspectName = "SID"
        Me.olvPrefSID.DisplayIndex = 4
        Me.olvPrefSID.FillsFreeSpace = True
        Me.olvPrefSID.Text = "SID"
        '
        'olvPrefFreq
        '
        Me.olvPrefFreq.AspectName = "freq"
        Me.olvPrefFreq.DisplayIndex = 3
        Me.olvPrefFreq.Text = "Frequenza"
        Me.olvPrefFreq.Width = 160
        '
        'cmsListaPreferiti
        '
        Me.cmsListaPreferiti.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsListaPreferiti.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaPreferiti_InserisciMarker, Me.cmsListaPreferiti_ModificaMarker, Me.ToolStripSeparator9, Me.cmsListaPreferiti_CancellaPreferiti, Me.ToolStripSeparator8, Me.cmsListaPreferiti_Copia, Me.cmsListaPreferiti_Taglia, Me.cmsListaPreferiti_Incolla, Me.cmsListaPreferiti_Blocca, Me.cmsListaPreferiti_Nascondi, Me.ToolStripSeparator1, Me.cmsListaPreferiti_Streaming})
        Me.cmsListaPreferiti.Name = "cmsListaPreferiti"
        Me.cmsListaPreferiti.Size = New System.Drawing.Size(263, 256)
        '
        'cmsListaPreferiti_InserisciMarker
        '
        Me.cmsListaPreferiti_InserisciMarker.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_InserisciMarker.Image = CType(resources.GetObject("cmsListaPreferiti_InserisciMarker.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_InserisciMarker.Name = "cmsListaPreferiti_InserisciMarker"
        Me.cmsListaPreferiti_InserisciMarker.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_InserisciMarker.Text = "Inserisci Marker"
        '
        'cmsListaPreferiti_ModificaMarker
        '
        Me.cmsListaPreferiti_ModificaMarker.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_ModificaMarker.Image = CType(resources.GetObject("cmsListaPreferiti_ModificaMarker.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_ModificaMarker.Name = "cmsListaPreferiti_ModificaMarker"
        Me.cmsListaPreferiti_ModificaMarker.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_ModificaMarker.Text = "Rinomina Maker"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(259, 6)
        '
        'cmsListaPreferiti_CancellaPreferiti
        '
        Me.cmsListaPreferiti_CancellaPreferiti.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_CancellaPreferiti.Image = CType(resources.GetObject("cmsListaPreferiti_CancellaPreferiti.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_CancellaPreferiti.Name = "cmsListaPreferiti_CancellaPreferiti"
        Me.cmsListaPreferiti_CancellaPreferiti.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.cmsListaPreferiti_CancellaPreferiti.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_CancellaPreferiti.Text = "Cancella da preferiti"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(259, 6)
        '
        'cmsListaPreferiti_Copia
        '
        Me.cmsListaPreferiti_Copia.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Copia.Image = CType(resources.GetObject("cmsListaPreferiti_Copia.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Copia.Name = "cmsListaPreferiti_Copia"
        Me.cmsListaPreferiti_Copia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmsListaPreferiti_Copia.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Copia.Text = "Copia"
        '
        'cmsListaPreferiti_Taglia
        '
        Me.cmsListaPreferiti_Taglia.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Taglia.Image = CType(resources.GetObject("cmsListaPreferiti_Taglia.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Taglia.Name = "cmsListaPreferiti_Taglia"
        Me.cmsListaPreferiti_Taglia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cmsListaPreferiti_Taglia.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Taglia.Text = "Taglia"
        '
        'cmsListaPreferiti_Incolla
        '
        Me.cmsListaPreferiti_Incolla.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Incolla.Image = CType(resources.GetObject("cmsListaPreferiti_Incolla.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Incolla.Name = "cmsListaPreferiti_Incolla"
        Me.cmsListaPreferiti_Incolla.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.cmsListaPreferiti_Incolla.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Incolla.Text = "Incolla"
        '
        'cmsListaPreferiti_Blocca
        '
        Me.cmsListaPreferiti_Blocca.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaPreferiti_Blocca_Attiva, Me.cmsListaPreferiti_Blocca_Disattiva})
        Me.cmsListaPreferiti_Blocca.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Blocca.Image = CType(resources.GetObject("cmsListaPreferiti_Blocca.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Blocca.Name = "cmsListaPreferiti_Blocca"
        Me.cmsListaPreferiti_Blocca.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Blocca.Text = "Blocca (parental)"
        '
        'cmsListaPreferiti_Blocca_Attiva
        '
        Me.cmsListaPreferiti_Blocca_Attiva.Image = CType(resources.GetObject("cmsListaPreferiti_Blocca_Attiva.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Blocca_Attiva.Name = "cmsListaPreferiti_Blocca_Attiva"
        Me.cmsListaPreferiti_Blocca_Attiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaPreferiti_Blocca_Attiva.Text = "Attiva"
        '
        'cmsListaPreferiti_Blocca_Disattiva
        '
        Me.cmsListaPreferiti_Blocca_Disattiva.Image = CType(resources.GetObject("cmsListaPreferiti_Blocca_Disattiva.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Blocca_Disattiva.Name = "cmsListaPreferiti_Blocca_Disattiva"
        Me.cmsListaPreferiti_Blocca_Disattiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaPreferiti_Blocca_Disattiva.Text = "Disattiva"
        '
        'cmsListaPreferiti_Nascondi
        '
        Me.cmsListaPreferiti_Nascondi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsListaPreferiti_Nascondi_Attiva, Me.cmsListaPreferiti_Nascondi_Disattiva})
        Me.cmsListaPreferiti_Nascondi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Nascondi.Image = CType(resources.GetObject("cmsListaPreferiti_Nascondi.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Nascondi.Name = "cmsListaPreferiti_Nascondi"
        Me.cmsListaPreferiti_Nascondi.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Nascondi.Text = "Nascondi"
        '
        'cmsListaPreferiti_Nascondi_Attiva
        '
        Me.cmsListaPreferiti_Nascondi_Attiva.Image = CType(resources.GetObject("cmsListaPreferiti_Nascondi_Attiva.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Nascondi_Attiva.Name = "cmsListaPreferiti_Nascondi_Attiva"
        Me.cmsListaPreferiti_Nascondi_Attiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaPreferiti_Nascondi_Attiva.Text = "Attiva"
        '
        'cmsListaPreferiti_Nascondi_Disattiva
        '
        Me.cmsListaPreferiti_Nascondi_Disattiva.Image = CType(resources.GetObject("cmsListaPreferiti_Nascondi_Disattiva.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Nascondi_Disattiva.Name = "cmsListaPreferiti_Nascondi_Disattiva"
        Me.cmsListaPreferiti_Nascondi_Disattiva.Size = New System.Drawing.Size(133, 22)
        Me.cmsListaPreferiti_Nascondi_Disattiva.Text = "Disattiva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(259, 6)
        '
        'cmsListaPreferiti_Streaming
        '
        Me.cmsListaPreferiti_Streaming.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListaPreferiti_Streaming.Image = CType(resources.GetObject("cmsListaPreferiti_Streaming.Image"), System.Drawing.Image)
        Me.cmsListaPreferiti_Streaming.Name = "cmsListaPreferiti_Streaming"
        Me.cmsListaPreferiti_Streaming.Size = New System.Drawing.Size(262, 26)
        Me.cmsListaPreferiti_Streaming.Text = "Streaming"
        '
        'StatusStrip5
        '
        Me.StatusStrip5.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip5.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tss_Tot_CanaliPreferiti})
        Me.StatusStrip5.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 278)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.Size = New System.Drawing.Size(368, 21)
        Me.StatusStrip5.SizingGrip = False
        Me.StatusStrip5.TabIndex = 17
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'tss_Tot_CanaliPreferiti
        '
        Me.tss_Tot_CanaliPreferiti.Image = CType(resources.GetObject("tss_Tot_CanaliPreferiti.Image"), System.Drawing.Image)
        Me.tss_Tot_CanaliPreferiti.Name = "tss_Tot_CanaliPreferiti"
        Me.tss_Tot_CanaliPreferiti.Size = New System.Drawing.Size(30, 16)
        Me.tss_Tot_CanaliPreferiti.Text = "0"
        '
        'eSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.panel_header)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1000, 500)
        Me.Name = "eSettings"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.panel_file.ResumeLayout(False)
        Me.panel_Tools.ResumeLayout(False)
        Me.panel_Configure.ResumeLayout(False)
        Me.panel_Help.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Panel_vers.ResumeLayout(False)
        Me.Panel_vers.PerformLayout()
        Me.panel_header.ResumeLayout(False)
        Me.panel_header.PerformLayout()
        CType(Me.pct_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuTool_Apri.ResumeLayout(False)
        Me.MenuTool_Apri.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.tsCerca.ResumeLayout(False)
        Me.tsCerca.PerformLayout()
        Me.tsFiltro.ResumeLayout(False)
        Me.tsFiltro.PerformLayout()
        CType(Me.OlvListaCanali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsListaCanali.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.olvListaBouquet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsListaBouquet.ResumeLayout(False)
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        CType(Me.olvListaPreferiti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsListaPreferiti.ResumeLayout(False)
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
