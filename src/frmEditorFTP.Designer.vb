<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFTP
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_max = New System.Windows.Forms.Button()
        Me.bt_min = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip_Profilo = New System.Windows.Forms.ToolStripLabel()
        Me.cbProfili = New System.Windows.Forms.ToolStripComboBox()
        Me.btLogin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Host = New System.Windows.Forms.ToolStripLabel()
        Me.txtHost = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip_User = New System.Windows.Forms.ToolStripLabel()
        Me.txtUser = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip_Password = New System.Windows.Forms.ToolStripLabel()
        Me.txtPassword = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip_port = New System.Windows.Forms.ToolStripLabel()
        Me.txtPort = New System.Windows.Forms.ToolStripTextBox()
        Me.tbConnect = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.olvLOCAL = New BrightIdeasSoftware.ObjectListView()
        Me.NomeFileLocal = New BrightIdeasSoftware.OLVColumn()
        Me.TipoFileLocal = New BrightIdeasSoftware.OLVColumn()
        Me.DataFileLocal = New BrightIdeasSoftware.OLVColumn()
        Me.SizeFileLocal = New BrightIdeasSoftware.OLVColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLOCAL_AggiungiDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLOCAL_CancellaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLOCAL_RinominaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLOCAL_ModificaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLOCAL_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLOCAL_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLOCAL_AttributiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.iIconList = New System.Windows.Forms.ImageList(Me.components)
        Me.lvDrive = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.txtInfoLocal = New System.Windows.Forms.TextBox()
        Me.TsMenuLocal = New System.Windows.Forms.ToolStrip()
        Me.TsMenuLocal_Home = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuLocal_CartellaSuperiore = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuLocal_CreaCartella = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuLocal_Elimina = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuLocal_Rinomina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuLocal_Upload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuLocal_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.olvREMOTE = New BrightIdeasSoftware.ObjectListView()
        Me.NomeFileRemote = New BrightIdeasSoftware.OLVColumn()
        Me.DataFileRemote = New BrightIdeasSoftware.OLVColumn()
        Me.SizeFileRemote = New BrightIdeasSoftware.OLVColumn()
        Me.PermessiFileRemote = New BrightIdeasSoftware.OLVColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmREMOTE_AggiungiDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmREMOTE_CancellaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmREMOTE_RinominaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmREMOTE_ModificaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmREMOTE_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmREMOTE_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmREMOTE_AttributiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtInfoRemote = New System.Windows.Forms.TextBox()
        Me.TsMenuRemote = New System.Windows.Forms.ToolStrip()
        Me.TsMenuRemote_Home = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuRemote_CartellaSuperiore = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuRemote_CreaCartella = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuRemote_Elimina = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuRemote_Rinomina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuRemote_Download = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuRemote_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.TsMenuRemote_Search = New System.Windows.Forms.ToolStripButton()
        Me.lbLog = New System.Windows.Forms.ListBox()
        Me.tmKeepLive = New System.Windows.Forms.Timer(Me.components)
        Me.bwConnessione = New System.ComponentModel.BackgroundWorker()
        Me.bwCancellazione = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.olvLOCAL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TsMenuLocal.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.olvREMOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TsMenuRemote.SuspendLayout()
        Me.SuspendLayout()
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
        Me.lblTesto.Size = New System.Drawing.Size(1098, 40)
        Me.lblTesto.TabIndex = 0
        Me.lblTesto.Text = "Editor FTP"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_Close.FlatAppearance.BorderSize = 0
        Me.bt_Close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_Close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bt_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_Close.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_Close.ForeColor = System.Drawing.Color.White
        Me.bt_Close.Location = New System.Drawing.Point(1066, 6)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(30, 30)
        Me.bt_Close.TabIndex = 3
        Me.bt_Close.Text = "r"
        Me.bt_Close.UseVisualStyleBackColor = False
        '
        'bt_max
        '
        Me.bt_max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_max.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_max.FlatAppearance.BorderSize = 0
        Me.bt_max.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_max.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_max.ForeColor = System.Drawing.Color.White
        Me.bt_max.Location = New System.Drawing.Point(1032, 6)
        Me.bt_max.Name = "bt_max"
        Me.bt_max.Size = New System.Drawing.Size(30, 30)
        Me.bt_max.TabIndex = 2
        Me.bt_max.Text = "1"
        Me.bt_max.UseVisualStyleBackColor = False
        '
        'bt_min
        '
        Me.bt_min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_min.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.bt_min.FlatAppearance.BorderSize = 0
        Me.bt_min.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_min.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.bt_min.ForeColor = System.Drawing.Color.White
        Me.bt_min.Location = New System.Drawing.Point(998, 6)
        Me.bt_min.Name = "bt_min"
        Me.bt_min.Size = New System.Drawing.Size(30, 30)
        Me.bt_min.TabIndex = 1
        Me.bt_min.Text = "0"
        Me.bt_min.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1098, 5)
        Me.Panel2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1098, 30)
        Me.Panel1.TabIndex = 5
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_Profilo, Me.cbProfili, Me.btLogin, Me.ToolStripSeparator9, Me.ToolStrip_Host, Me.txtHost, Me.ToolStrip_User, Me.txtUser, Me.ToolStrip_Password, Me.txtPassword, Me.ToolStrip_port, Me.txtPort, Me.tbConnect})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1098, 30)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip_Profilo
        '
        Me.ToolStrip_Profilo.Name = "ToolStrip_Profilo"
        Me.ToolStrip_Profilo.Size = New System.Drawing.Size(45, 27)
        Me.ToolStrip_Profilo.Text = "Profilo"
        '
        'cbProfili
        '
        Me.cbProfili.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProfili.Name = "cbProfili"
        Me.cbProfili.Size = New System.Drawing.Size(160, 30)
        '
        'btLogin
        '
        Me.btLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btLogin.Name = "btLogin"
        Me.btLogin.Size = New System.Drawing.Size(50, 27)
        Me.btLogin.Text = "Profili"
        Me.btLogin.ToolTipText = "Impostazioni"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStrip_Host
        '
        Me.ToolStrip_Host.Name = "ToolStrip_Host"
        Me.ToolStrip_Host.Size = New System.Drawing.Size(35, 27)
        Me.ToolStrip_Host.Text = "Host"
        '
        'txtHost
        '
        ' Under Mono the toolbar sizes a hosted text box from its text, empty at layout: the
        ' minimum size keeps the box as wide as its item.
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(140, 25)
        Me.txtHost.TextBox.MinimumSize = New System.Drawing.Size(140, 0)
        '
        'ToolStrip_User
        '
        Me.ToolStrip_User.Name = "ToolStrip_User"
        Me.ToolStrip_User.Size = New System.Drawing.Size(35, 27)
        Me.ToolStrip_User.Text = "User"
        '
        'txtUser
        '
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(100, 25)
        Me.txtUser.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'ToolStrip_Password
        '
        Me.ToolStrip_Password.Name = "ToolStrip_Password"
        Me.ToolStrip_Password.Size = New System.Drawing.Size(65, 27)
        Me.ToolStrip_Password.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(100, 25)
        Me.txtPassword.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'ToolStrip_port
        '
        Me.ToolStrip_port.Name = "ToolStrip_port"
        Me.ToolStrip_port.Size = New System.Drawing.Size(40, 27)
        Me.ToolStrip_port.Text = "Porta"
        '
        'txtPort
        '
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(50, 25)
        Me.txtPort.TextBox.MinimumSize = New System.Drawing.Size(50, 0)
        '
        'tbConnect
        '
        Me.tbConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbConnect.Name = "tbConnect"
        Me.tbConnect.Size = New System.Drawing.Size(60, 27)
        Me.tbConnect.Text = "Connetti"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 76)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Size = New System.Drawing.Size(1098, 513)
        Me.SplitContainer1.SplitterDistance = 560
        Me.SplitContainer1.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.olvLOCAL)
        Me.Panel3.Controls.Add(Me.lvDrive)
        Me.Panel3.Controls.Add(Me.txtInfoLocal)
        Me.Panel3.Controls.Add(Me.TsMenuLocal)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(560, 513)
        Me.Panel3.TabIndex = 0
        '
        'olvLOCAL
        '
        Me.olvLOCAL.AllColumns.Add(Me.NomeFileLocal)
        Me.olvLOCAL.AllColumns.Add(Me.TipoFileLocal)
        Me.olvLOCAL.AllColumns.Add(Me.DataFileLocal)
        Me.olvLOCAL.AllColumns.Add(Me.SizeFileLocal)
        Me.olvLOCAL.BackColor = System.Drawing.Color.White
        Me.olvLOCAL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NomeFileLocal, Me.DataFileLocal, Me.SizeFileLocal})
        Me.olvLOCAL.ContextMenuStrip = Me.ContextMenuStrip1
        Me.olvLOCAL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.olvLOCAL.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvLOCAL.FullRowSelect = True
        Me.olvLOCAL.HideSelection = False
        Me.olvLOCAL.Location = New System.Drawing.Point(130, 50)
        Me.olvLOCAL.Name = "olvLOCAL"
        Me.olvLOCAL.ShowGroups = False
        Me.olvLOCAL.Size = New System.Drawing.Size(430, 463)
        Me.olvLOCAL.SmallImageList = Me.iIconList
        Me.olvLOCAL.TabIndex = 3
        Me.olvLOCAL.UseCompatibleStateImageBehavior = False
        Me.olvLOCAL.View = System.Windows.Forms.View.Details
        '
        'NomeFileLocal
        '
        Me.NomeFileLocal.AspectName = "NomeFile"
        Me.NomeFileLocal.Text = "Nome file"
        Me.NomeFileLocal.Width = 200
        '
        'TipoFileLocal
        '
        Me.TipoFileLocal.AspectName = "TipoFile"
        Me.TipoFileLocal.IsVisible = False
        Me.TipoFileLocal.Text = "Tipo"
        '
        'DataFileLocal
        '
        Me.DataFileLocal.AspectName = "DataFile"
        Me.DataFileLocal.Text = "Data"
        Me.DataFileLocal.Width = 150
        '
        'SizeFileLocal
        '
        Me.SizeFileLocal.AspectName = "SizeFile"
        Me.SizeFileLocal.Text = "Dimensione"
        Me.SizeFileLocal.Width = 80
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLOCAL_AggiungiDirectory, Me.tsmLOCAL_CancellaFile, Me.tsmLOCAL_RinominaFile, Me.tsmLOCAL_ModificaFile, Me.ToolStripSeparator5, Me.tsmLOCAL_Upload, Me.ToolStripSeparator6, Me.tsmLOCAL_Refresh, Me.ToolStripSeparator11, Me.tsmLOCAL_AttributiFile})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 176)
        '
        'tsmLOCAL_AggiungiDirectory
        '
        Me.tsmLOCAL_AggiungiDirectory.Name = "tsmLOCAL_AggiungiDirectory"
        Me.tsmLOCAL_AggiungiDirectory.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_AggiungiDirectory.Text = "Crea cartella"
        '
        'tsmLOCAL_CancellaFile
        '
        Me.tsmLOCAL_CancellaFile.Name = "tsmLOCAL_CancellaFile"
        Me.tsmLOCAL_CancellaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_CancellaFile.Text = "Cancella file"
        '
        'tsmLOCAL_RinominaFile
        '
        Me.tsmLOCAL_RinominaFile.Name = "tsmLOCAL_RinominaFile"
        Me.tsmLOCAL_RinominaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_RinominaFile.Text = "Rinomina file"
        '
        'tsmLOCAL_ModificaFile
        '
        Me.tsmLOCAL_ModificaFile.Name = "tsmLOCAL_ModificaFile"
        Me.tsmLOCAL_ModificaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_ModificaFile.Text = "Modifica file"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'tsmLOCAL_Upload
        '
        Me.tsmLOCAL_Upload.Name = "tsmLOCAL_Upload"
        Me.tsmLOCAL_Upload.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_Upload.Text = "Upload"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'tsmLOCAL_Refresh
        '
        Me.tsmLOCAL_Refresh.Name = "tsmLOCAL_Refresh"
        Me.tsmLOCAL_Refresh.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_Refresh.Text = "Aggiorna"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(177, 6)
        '
        'tsmLOCAL_AttributiFile
        '
        Me.tsmLOCAL_AttributiFile.Name = "tsmLOCAL_AttributiFile"
        Me.tsmLOCAL_AttributiFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmLOCAL_AttributiFile.Text = "Attributi file"
        '
        'iIconList
        '
        Me.iIconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.iIconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.iIconList.TransparentColor = System.Drawing.Color.Transparent
        Me.iIconList.Images.Add("BACK", New System.Drawing.Bitmap(16, 16))
        Me.iIconList.Images.Add("FOLDER", New System.Drawing.Bitmap(16, 16))
        Me.iIconList.Images.Add("LINK", New System.Drawing.Bitmap(16, 16))
        Me.iIconList.Images.Add("FILE", New System.Drawing.Bitmap(16, 16))
        '
        'lvDrive
        '
        Me.lvDrive.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvDrive.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvDrive.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDrive.FullRowSelect = True
        Me.lvDrive.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvDrive.HideSelection = False
        Me.lvDrive.Location = New System.Drawing.Point(0, 50)
        Me.lvDrive.MultiSelect = False
        Me.lvDrive.Name = "lvDrive"
        Me.lvDrive.Size = New System.Drawing.Size(130, 463)
        Me.lvDrive.SmallImageList = Me.iIconList
        Me.lvDrive.TabIndex = 2
        Me.lvDrive.UseCompatibleStateImageBehavior = False
        Me.lvDrive.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Unità"
        Me.ColumnHeader1.Width = 125
        '
        'txtInfoLocal
        '
        Me.txtInfoLocal.BackColor = System.Drawing.Color.White
        Me.txtInfoLocal.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtInfoLocal.Location = New System.Drawing.Point(0, 25)
        Me.txtInfoLocal.Name = "txtInfoLocal"
        Me.txtInfoLocal.ReadOnly = True
        Me.txtInfoLocal.Size = New System.Drawing.Size(560, 25)
        Me.txtInfoLocal.TabIndex = 1
        '
        'TsMenuLocal
        '
        Me.TsMenuLocal.BackColor = System.Drawing.Color.Transparent
        Me.TsMenuLocal.Enabled = False
        Me.TsMenuLocal.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsMenuLocal.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TsMenuLocal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuLocal_Home, Me.TsMenuLocal_CartellaSuperiore, Me.TsMenuLocal_CreaCartella, Me.TsMenuLocal_Elimina, Me.TsMenuLocal_Rinomina, Me.ToolStripSeparator2, Me.TsMenuLocal_Upload, Me.ToolStripSeparator4, Me.TsMenuLocal_Refresh})
        Me.TsMenuLocal.Location = New System.Drawing.Point(0, 0)
        Me.TsMenuLocal.Name = "TsMenuLocal"
        Me.TsMenuLocal.Size = New System.Drawing.Size(560, 25)
        Me.TsMenuLocal.TabIndex = 0
        Me.TsMenuLocal.Text = "ToolStrip2"
        '
        'TsMenuLocal_Home
        '
        Me.TsMenuLocal_Home.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_Home.Name = "TsMenuLocal_Home"
        Me.TsMenuLocal_Home.Size = New System.Drawing.Size(44, 22)
        Me.TsMenuLocal_Home.Text = "Home"
        '
        'TsMenuLocal_CartellaSuperiore
        '
        Me.TsMenuLocal_CartellaSuperiore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_CartellaSuperiore.Name = "TsMenuLocal_CartellaSuperiore"
        Me.TsMenuLocal_CartellaSuperiore.Size = New System.Drawing.Size(24, 22)
        Me.TsMenuLocal_CartellaSuperiore.Text = "Su"
        '
        'TsMenuLocal_CreaCartella
        '
        Me.TsMenuLocal_CreaCartella.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_CreaCartella.Name = "TsMenuLocal_CreaCartella"
        Me.TsMenuLocal_CreaCartella.Size = New System.Drawing.Size(50, 22)
        Me.TsMenuLocal_CreaCartella.Text = "Nuova"
        '
        'TsMenuLocal_Elimina
        '
        Me.TsMenuLocal_Elimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_Elimina.Name = "TsMenuLocal_Elimina"
        Me.TsMenuLocal_Elimina.Size = New System.Drawing.Size(50, 22)
        Me.TsMenuLocal_Elimina.Text = "Elimina"
        '
        'TsMenuLocal_Rinomina
        '
        Me.TsMenuLocal_Rinomina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_Rinomina.Name = "TsMenuLocal_Rinomina"
        Me.TsMenuLocal_Rinomina.Size = New System.Drawing.Size(60, 22)
        Me.TsMenuLocal_Rinomina.Text = "Rinomina"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TsMenuLocal_Upload
        '
        Me.TsMenuLocal_Upload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_Upload.Enabled = False
        Me.TsMenuLocal_Upload.Name = "TsMenuLocal_Upload"
        Me.TsMenuLocal_Upload.Size = New System.Drawing.Size(50, 22)
        Me.TsMenuLocal_Upload.Text = "Upload"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'TsMenuLocal_Refresh
        '
        Me.TsMenuLocal_Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuLocal_Refresh.Name = "TsMenuLocal_Refresh"
        Me.TsMenuLocal_Refresh.Size = New System.Drawing.Size(60, 22)
        Me.TsMenuLocal_Refresh.Text = "Aggiorna"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.olvREMOTE)
        Me.Panel4.Controls.Add(Me.txtInfoRemote)
        Me.Panel4.Controls.Add(Me.TsMenuRemote)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(534, 513)
        Me.Panel4.TabIndex = 0
        '
        'olvREMOTE
        '
        Me.olvREMOTE.AllColumns.Add(Me.NomeFileRemote)
        Me.olvREMOTE.AllColumns.Add(Me.DataFileRemote)
        Me.olvREMOTE.AllColumns.Add(Me.SizeFileRemote)
        Me.olvREMOTE.AllColumns.Add(Me.PermessiFileRemote)
        Me.olvREMOTE.AllowDrop = True
        Me.olvREMOTE.BackColor = System.Drawing.Color.White
        Me.olvREMOTE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NomeFileRemote, Me.DataFileRemote, Me.SizeFileRemote, Me.PermessiFileRemote})
        Me.olvREMOTE.ContextMenuStrip = Me.ContextMenuStrip2
        Me.olvREMOTE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.olvREMOTE.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvREMOTE.FullRowSelect = True
        Me.olvREMOTE.HideSelection = False
        Me.olvREMOTE.Location = New System.Drawing.Point(0, 50)
        Me.olvREMOTE.Name = "olvREMOTE"
        Me.olvREMOTE.ShowGroups = False
        Me.olvREMOTE.Size = New System.Drawing.Size(534, 463)
        Me.olvREMOTE.SmallImageList = Me.iIconList
        Me.olvREMOTE.TabIndex = 2
        Me.olvREMOTE.UseCompatibleStateImageBehavior = False
        Me.olvREMOTE.View = System.Windows.Forms.View.Details
        '
        'NomeFileRemote
        '
        Me.NomeFileRemote.AspectName = "NomeFile"
        Me.NomeFileRemote.Text = "Nome file"
        Me.NomeFileRemote.Width = 200
        '
        'DataFileRemote
        '
        Me.DataFileRemote.AspectName = "DataFile"
        Me.DataFileRemote.Text = "Data"
        Me.DataFileRemote.Width = 120
        '
        'SizeFileRemote
        '
        Me.SizeFileRemote.AspectName = "SizeFile"
        Me.SizeFileRemote.Text = "Dimensione"
        Me.SizeFileRemote.Width = 80
        '
        'PermessiFileRemote
        '
        Me.PermessiFileRemote.AspectName = "PermFile"
        Me.PermessiFileRemote.Text = "Permessi"
        Me.PermessiFileRemote.Width = 90
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Enabled = False
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmREMOTE_AggiungiDirectory, Me.tsmREMOTE_CancellaFile, Me.tsmREMOTE_RinominaFile, Me.tsmREMOTE_ModificaFile, Me.ToolStripSeparator7, Me.tsmREMOTE_Download, Me.ToolStripSeparator8, Me.tsmREMOTE_Refresh, Me.ToolStripSeparator10, Me.tsmREMOTE_AttributiFile})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(181, 176)
        '
        'tsmREMOTE_AggiungiDirectory
        '
        Me.tsmREMOTE_AggiungiDirectory.Name = "tsmREMOTE_AggiungiDirectory"
        Me.tsmREMOTE_AggiungiDirectory.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_AggiungiDirectory.Text = "Aggiungi cartella"
        '
        'tsmREMOTE_CancellaFile
        '
        Me.tsmREMOTE_CancellaFile.Name = "tsmREMOTE_CancellaFile"
        Me.tsmREMOTE_CancellaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_CancellaFile.Text = "Cancella file"
        '
        'tsmREMOTE_RinominaFile
        '
        Me.tsmREMOTE_RinominaFile.Name = "tsmREMOTE_RinominaFile"
        Me.tsmREMOTE_RinominaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_RinominaFile.Text = "Rinomina file"
        '
        'tsmREMOTE_ModificaFile
        '
        Me.tsmREMOTE_ModificaFile.Name = "tsmREMOTE_ModificaFile"
        Me.tsmREMOTE_ModificaFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_ModificaFile.Text = "Modifica file"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        '
        'tsmREMOTE_Download
        '
        Me.tsmREMOTE_Download.Name = "tsmREMOTE_Download"
        Me.tsmREMOTE_Download.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_Download.Text = "Download"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(177, 6)
        '
        'tsmREMOTE_Refresh
        '
        Me.tsmREMOTE_Refresh.Name = "tsmREMOTE_Refresh"
        Me.tsmREMOTE_Refresh.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_Refresh.Text = "Aggiorna"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(177, 6)
        '
        'tsmREMOTE_AttributiFile
        '
        Me.tsmREMOTE_AttributiFile.Name = "tsmREMOTE_AttributiFile"
        Me.tsmREMOTE_AttributiFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmREMOTE_AttributiFile.Text = "Permessi"
        '
        'txtInfoRemote
        '
        Me.txtInfoRemote.BackColor = System.Drawing.Color.White
        Me.txtInfoRemote.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtInfoRemote.Location = New System.Drawing.Point(0, 25)
        Me.txtInfoRemote.Name = "txtInfoRemote"
        Me.txtInfoRemote.ReadOnly = True
        Me.txtInfoRemote.Size = New System.Drawing.Size(534, 25)
        Me.txtInfoRemote.TabIndex = 1
        '
        'TsMenuRemote
        '
        Me.TsMenuRemote.BackColor = System.Drawing.Color.Transparent
        Me.TsMenuRemote.Enabled = False
        Me.TsMenuRemote.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsMenuRemote.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TsMenuRemote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuRemote_Home, Me.TsMenuRemote_CartellaSuperiore, Me.TsMenuRemote_CreaCartella, Me.TsMenuRemote_Elimina, Me.TsMenuRemote_Rinomina, Me.ToolStripSeparator1, Me.TsMenuRemote_Download, Me.ToolStripSeparator3, Me.TsMenuRemote_Refresh, Me.TsMenuRemote_Search})
        Me.TsMenuRemote.Location = New System.Drawing.Point(0, 0)
        Me.TsMenuRemote.Name = "TsMenuRemote"
        Me.TsMenuRemote.Size = New System.Drawing.Size(534, 25)
        Me.TsMenuRemote.TabIndex = 0
        Me.TsMenuRemote.Text = "ToolStrip3"
        '
        'TsMenuRemote_Home
        '
        Me.TsMenuRemote_Home.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Home.Name = "TsMenuRemote_Home"
        Me.TsMenuRemote_Home.Size = New System.Drawing.Size(44, 22)
        Me.TsMenuRemote_Home.Text = "Home"
        '
        'TsMenuRemote_CartellaSuperiore
        '
        Me.TsMenuRemote_CartellaSuperiore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_CartellaSuperiore.Name = "TsMenuRemote_CartellaSuperiore"
        Me.TsMenuRemote_CartellaSuperiore.Size = New System.Drawing.Size(24, 22)
        Me.TsMenuRemote_CartellaSuperiore.Text = "Su"
        '
        'TsMenuRemote_CreaCartella
        '
        Me.TsMenuRemote_CreaCartella.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_CreaCartella.Name = "TsMenuRemote_CreaCartella"
        Me.TsMenuRemote_CreaCartella.Size = New System.Drawing.Size(50, 22)
        Me.TsMenuRemote_CreaCartella.Text = "Nuova"
        '
        'TsMenuRemote_Elimina
        '
        Me.TsMenuRemote_Elimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Elimina.Name = "TsMenuRemote_Elimina"
        Me.TsMenuRemote_Elimina.Size = New System.Drawing.Size(50, 22)
        Me.TsMenuRemote_Elimina.Text = "Elimina"
        '
        'TsMenuRemote_Rinomina
        '
        Me.TsMenuRemote_Rinomina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Rinomina.Name = "TsMenuRemote_Rinomina"
        Me.TsMenuRemote_Rinomina.Size = New System.Drawing.Size(60, 22)
        Me.TsMenuRemote_Rinomina.Text = "Rinomina"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TsMenuRemote_Download
        '
        Me.TsMenuRemote_Download.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Download.Enabled = False
        Me.TsMenuRemote_Download.Name = "TsMenuRemote_Download"
        Me.TsMenuRemote_Download.Size = New System.Drawing.Size(65, 22)
        Me.TsMenuRemote_Download.Text = "Download"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TsMenuRemote_Refresh
        '
        Me.TsMenuRemote_Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Refresh.Name = "TsMenuRemote_Refresh"
        Me.TsMenuRemote_Refresh.Size = New System.Drawing.Size(60, 22)
        Me.TsMenuRemote_Refresh.Text = "Aggiorna"
        '
        'TsMenuRemote_Search
        '
        Me.TsMenuRemote_Search.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsMenuRemote_Search.Name = "TsMenuRemote_Search"
        Me.TsMenuRemote_Search.Size = New System.Drawing.Size(40, 22)
        Me.TsMenuRemote_Search.Text = "Cerca"
        '
        'lbLog
        '
        Me.lbLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbLog.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLog.FormattingEnabled = True
        Me.lbLog.HorizontalScrollbar = True
        Me.lbLog.IntegralHeight = False
        Me.lbLog.Location = New System.Drawing.Point(1, 589)
        Me.lbLog.Name = "lbLog"
        Me.lbLog.Size = New System.Drawing.Size(1098, 90)
        Me.lbLog.TabIndex = 7
        '
        'tmKeepLive
        '
        Me.tmKeepLive.Interval = 30000
        '
        'frmEditorFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1100, 680)
        Me.Controls.Add(Me.bt_min)
        Me.Controls.Add(Me.bt_max)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lbLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblTesto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmEditorFTP"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Editor FTP"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.olvLOCAL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TsMenuLocal.ResumeLayout(False)
        Me.TsMenuLocal.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.olvREMOTE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TsMenuRemote.ResumeLayout(False)
        Me.TsMenuRemote.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip_Profilo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbProfili As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_Host As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtHost As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_User As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtUser As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_Password As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPassword As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_port As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPort As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TsMenuLocal As System.Windows.Forms.ToolStrip
    Friend WithEvents TsMenuLocal_Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_CartellaSuperiore As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_CreaCartella As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_Elimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_Rinomina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuLocal_Upload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuLocal_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents olvLOCAL As BrightIdeasSoftware.ObjectListView
    Friend WithEvents NomeFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents TipoFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents DataFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents SizeFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents txtInfoLocal As System.Windows.Forms.TextBox
    Friend WithEvents lvDrive As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TsMenuRemote As System.Windows.Forms.ToolStrip
    Friend WithEvents TsMenuRemote_Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_CartellaSuperiore As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_CreaCartella As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Elimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Rinomina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuRemote_Download As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuRemote_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Search As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbLog As System.Windows.Forms.ListBox

End Class
