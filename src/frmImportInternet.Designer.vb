<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportInternet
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportInternet))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkUpper = New System.Windows.Forms.CheckBox()
        Me.olvListaServizi = New BrightIdeasSoftware.ObjectListView()
        Me.OlvSatellite = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvTotTV = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvTotRADIO = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.Olvid = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsSelezionaElementi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeselezionaElementi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New ESettings_.UserPaintProgressBarExample()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblinfo5 = New System.Windows.Forms.Label()
        Me.chkRADIO = New System.Windows.Forms.CheckBox()
        Me.chkTV = New System.Windows.Forms.CheckBox()
        Me.btDownload = New System.Windows.Forms.Button()
        Me.lblInfo4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.optFrocus = New System.Windows.Forms.RadioButton()
        Me.optSatChart = New System.Windows.Forms.RadioButton()
        Me.optSatBeam = New System.Windows.Forms.RadioButton()
        Me.optKing = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTotRadio = New System.Windows.Forms.Label()
        Me.lblTotTv = New System.Windows.Forms.Label()
        Me.lblinfo1 = New System.Windows.Forms.Label()
        Me.lblinfo2 = New System.Windows.Forms.Label()
        Me.pnlScelta = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btApplica = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        CType(Me.olvListaServizi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlScelta.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkUpper)
        Me.Panel1.Controls.Add(Me.olvListaServizi)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Controls.Add(Me.btDownload)
        Me.Panel1.Controls.Add(Me.lblInfo4)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Location = New System.Drawing.Point(5, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(791, 381)
        Me.Panel1.TabIndex = 0
        '
        'chkUpper
        '
        Me.chkUpper.AutoSize = True
        Me.chkUpper.Checked = True
        Me.chkUpper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpper.Location = New System.Drawing.Point(647, 339)
        Me.chkUpper.Name = "chkUpper"
        Me.chkUpper.Size = New System.Drawing.Size(125, 21)
        Me.chkUpper.TabIndex = 4
        Me.chkUpper.Text = "Nomi Maiuscoli"
        Me.chkUpper.UseVisualStyleBackColor = True
        '
        'olvListaServizi
        '
        Me.olvListaServizi.AllColumns.Add(Me.OlvSatellite)
        Me.olvListaServizi.AllColumns.Add(Me.OlvTotTV)
        Me.olvListaServizi.AllColumns.Add(Me.OlvTotRADIO)
        Me.olvListaServizi.AllColumns.Add(Me.Olvid)
        Me.olvListaServizi.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.olvListaServizi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.olvListaServizi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvSatellite, Me.OlvTotTV, Me.OlvTotRADIO, Me.Olvid})
        Me.olvListaServizi.ContextMenuStrip = Me.ContextMenuStrip1
        Me.olvListaServizi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvListaServizi.FullRowSelect = True
        Me.olvListaServizi.GridLines = True
        Me.olvListaServizi.Location = New System.Drawing.Point(6, 6)
        Me.olvListaServizi.Name = "olvListaServizi"
        Me.olvListaServizi.Size = New System.Drawing.Size(387, 363)
        Me.olvListaServizi.TabIndex = 98
        Me.olvListaServizi.UseAlternatingBackColors = True
        Me.olvListaServizi.UseCompatibleStateImageBehavior = False
        Me.olvListaServizi.View = System.Windows.Forms.View.Details
        '
        'OlvSatellite
        '
        Me.OlvSatellite.AspectName = "NomeSat"
        Me.OlvSatellite.MaximumWidth = 200
        Me.OlvSatellite.MinimumWidth = 200
        Me.OlvSatellite.Text = "Satelliti"
        Me.OlvSatellite.Width = 200
        '
        'OlvTotTV
        '
        Me.OlvTotTV.AspectName = "totTV"
        Me.OlvTotTV.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTotTV.MaximumWidth = 80
        Me.OlvTotTV.MinimumWidth = 80
        Me.OlvTotTV.Text = "canali TV"
        Me.OlvTotTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTotTV.Width = 80
        '
        'OlvTotRADIO
        '
        Me.OlvTotRADIO.AspectName = "totRADIO"
        Me.OlvTotRADIO.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTotRADIO.MaximumWidth = 80
        Me.OlvTotRADIO.MinimumWidth = 80
        Me.OlvTotRADIO.Text = "canali RADIO"
        Me.OlvTotRADIO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OlvTotRADIO.Width = 80
        '
        'Olvid
        '
        Me.Olvid.AspectName = "id"
        Me.Olvid.MaximumWidth = 0
        Me.Olvid.MinimumWidth = 0
        Me.Olvid.Text = ""
        Me.Olvid.Width = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsSelezionaElementi, Me.cmsDeselezionaElementi})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(235, 56)
        '
        'cmsSelezionaElementi
        '
        Me.cmsSelezionaElementi.Image = CType(resources.GetObject("cmsSelezionaElementi.Image"), System.Drawing.Image)
        Me.cmsSelezionaElementi.Name = "cmsSelezionaElementi"
        Me.cmsSelezionaElementi.Size = New System.Drawing.Size(234, 26)
        Me.cmsSelezionaElementi.Text = "Seleziona tutti i satelliti"
        '
        'cmsDeselezionaElementi
        '
        Me.cmsDeselezionaElementi.Image = CType(resources.GetObject("cmsDeselezionaElementi.Image"), System.Drawing.Image)
        Me.cmsDeselezionaElementi.Name = "cmsDeselezionaElementi"
        Me.cmsDeselezionaElementi.Size = New System.Drawing.Size(234, 26)
        Me.cmsDeselezionaElementi.Text = "Deselziona tutti i satelliti"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar1.Location = New System.Drawing.Point(417, 193)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(352, 10)
        Me.ProgressBar1.TabIndex = 4
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblinfo5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkRADIO, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.chkTV, 0, 1)
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(411, 212)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(362, 121)
        Me.TableLayoutPanel3.TabIndex = 97
        '
        'lblinfo5
        '
        Me.lblinfo5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblinfo5.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo5.Location = New System.Drawing.Point(3, 0)
        Me.lblinfo5.Name = "lblinfo5"
        Me.lblinfo5.Size = New System.Drawing.Size(356, 17)
        Me.lblinfo5.TabIndex = 99
        Me.lblinfo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRADIO
        '
        Me.chkRADIO.AutoSize = True
        Me.chkRADIO.Checked = True
        Me.chkRADIO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRADIO.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRADIO.Location = New System.Drawing.Point(3, 63)
        Me.chkRADIO.Name = "chkRADIO"
        Me.chkRADIO.Size = New System.Drawing.Size(168, 21)
        Me.chkRADIO.TabIndex = 2
        Me.chkRADIO.Text = "Importa canali RADIO"
        Me.chkRADIO.UseVisualStyleBackColor = True
        '
        'chkTV
        '
        Me.chkTV.AutoSize = True
        Me.chkTV.Checked = True
        Me.chkTV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTV.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTV.Location = New System.Drawing.Point(3, 33)
        Me.chkTV.Name = "chkTV"
        Me.chkTV.Size = New System.Drawing.Size(141, 21)
        Me.chkTV.TabIndex = 1
        Me.chkTV.Text = "Importa canali TV"
        Me.chkTV.UseVisualStyleBackColor = True
        '
        'btDownload
        '
        Me.btDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btDownload.AutoSize = True
        Me.btDownload.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btDownload.FlatAppearance.BorderSize = 0
        Me.btDownload.Image = CType(resources.GetObject("btDownload.Image"), System.Drawing.Image)
        Me.btDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDownload.Location = New System.Drawing.Point(410, 339)
        Me.btDownload.Name = "btDownload"
        Me.btDownload.Size = New System.Drawing.Size(111, 30)
        Me.btDownload.TabIndex = 3
        Me.btDownload.Text = "Download"
        Me.btDownload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btDownload.UseVisualStyleBackColor = True
        '
        'lblInfo4
        '
        Me.lblInfo4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo4.AutoSize = True
        Me.lblInfo4.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo4.Location = New System.Drawing.Point(412, 11)
        Me.lblInfo4.Name = "lblInfo4"
        Me.lblInfo4.Size = New System.Drawing.Size(133, 17)
        Me.lblInfo4.TabIndex = 96
        Me.lblInfo4.Text = "Scarica canali da : "
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.optFrocus, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.optSatChart, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.optSatBeam, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optKing, 0, 0)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(410, 36)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(366, 56)
        Me.TableLayoutPanel2.TabIndex = 95
        '
        'optFrocus
        '
        Me.optFrocus.AutoSize = True
        Me.optFrocus.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFrocus.Location = New System.Drawing.Point(186, 31)
        Me.optFrocus.Name = "optFrocus"
        Me.optFrocus.Size = New System.Drawing.Size(66, 21)
        Me.optFrocus.TabIndex = 3
        Me.optFrocus.Text = "Frocus"
        Me.optFrocus.UseVisualStyleBackColor = True
        Me.optFrocus.Visible = False
        '
        'optSatChart
        '
        Me.optSatChart.AutoSize = True
        Me.optSatChart.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSatChart.Location = New System.Drawing.Point(3, 31)
        Me.optSatChart.Name = "optSatChart"
        Me.optSatChart.Size = New System.Drawing.Size(83, 21)
        Me.optSatChart.TabIndex = 2
        Me.optSatChart.Text = "SatChart"
        Me.optSatChart.UseVisualStyleBackColor = True
        '
        'optSatBeam
        '
        Me.optSatBeam.AutoSize = True
        Me.optSatBeam.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSatBeam.Location = New System.Drawing.Point(186, 3)
        Me.optSatBeam.Name = "optSatBeam"
        Me.optSatBeam.Size = New System.Drawing.Size(83, 21)
        Me.optSatBeam.TabIndex = 1
        Me.optSatBeam.Text = "SatBeam"
        Me.optSatBeam.UseVisualStyleBackColor = True
        Me.optSatBeam.Visible = False
        '
        'optKing
        '
        Me.optKing.AutoSize = True
        Me.optKing.Checked = True
        Me.optKing.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKing.Location = New System.Drawing.Point(3, 3)
        Me.optKing.Name = "optKing"
        Me.optKing.Size = New System.Drawing.Size(89, 21)
        Me.optKing.TabIndex = 0
        Me.optKing.TabStop = True
        Me.optKing.Text = "KingOfSat"
        Me.optKing.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.24561!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.75439!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotRadio, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotTv, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblinfo1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblinfo2, 0, 1)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(410, 98)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(366, 79)
        Me.TableLayoutPanel1.TabIndex = 93
        '
        'lblTotRadio
        '
        Me.lblTotRadio.AutoSize = True
        Me.lblTotRadio.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRadio.Location = New System.Drawing.Point(271, 26)
        Me.lblTotRadio.Name = "lblTotRadio"
        Me.lblTotRadio.Size = New System.Drawing.Size(15, 17)
        Me.lblTotRadio.TabIndex = 4
        Me.lblTotRadio.Text = "0"
        Me.lblTotRadio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotTv
        '
        Me.lblTotTv.AutoSize = True
        Me.lblTotTv.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotTv.Location = New System.Drawing.Point(271, 0)
        Me.lblTotTv.Name = "lblTotTv"
        Me.lblTotTv.Size = New System.Drawing.Size(15, 17)
        Me.lblTotTv.TabIndex = 3
        Me.lblTotTv.Text = "0"
        Me.lblTotTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblinfo1
        '
        Me.lblinfo1.AutoSize = True
        Me.lblinfo1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo1.Location = New System.Drawing.Point(3, 0)
        Me.lblinfo1.Name = "lblinfo1"
        Me.lblinfo1.Size = New System.Drawing.Size(97, 17)
        Me.lblinfo1.TabIndex = 0
        Me.lblinfo1.Text = "tot canali TV :"
        Me.lblinfo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblinfo2
        '
        Me.lblinfo2.AutoSize = True
        Me.lblinfo2.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo2.Location = New System.Drawing.Point(3, 26)
        Me.lblinfo2.Name = "lblinfo2"
        Me.lblinfo2.Size = New System.Drawing.Size(124, 17)
        Me.lblinfo2.TabIndex = 1
        Me.lblinfo2.Text = "tot canali RADIO :"
        Me.lblinfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlScelta
        '
        Me.pnlScelta.Controls.Add(Me.btChiudi)
        Me.pnlScelta.Controls.Add(Me.btApplica)
        Me.pnlScelta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlScelta.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlScelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlScelta.Location = New System.Drawing.Point(1, 440)
        Me.pnlScelta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Padding = New System.Windows.Forms.Padding(0, 0, 7, 0)
        Me.pnlScelta.Size = New System.Drawing.Size(798, 42)
        Me.pnlScelta.TabIndex = 91
        '
        'btChiudi
        '
        Me.btChiudi.AutoSize = True
        Me.btChiudi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btChiudi.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Image = CType(resources.GetObject("btChiudi.Image"), System.Drawing.Image)
        Me.btChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btChiudi.Location = New System.Drawing.Point(704, 3)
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
        Me.btApplica.Location = New System.Drawing.Point(606, 3)
        Me.btApplica.Name = "btApplica"
        Me.btApplica.Size = New System.Drawing.Size(92, 30)
        Me.btApplica.TabIndex = 3
        Me.btApplica.Text = "Applica"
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
        Me.bt_close.Location = New System.Drawing.Point(769, 1)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(30, 30)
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
        Me.lblTesto.Size = New System.Drawing.Size(798, 49)
        Me.lblTesto.TabIndex = 93
        Me.lblTesto.Text = "Importa da internet"
        Me.lblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Orange
        Me.Panel3.Location = New System.Drawing.Point(1, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(798, 5)
        Me.Panel3.TabIndex = 92
        '
        'frmImportInternet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(800, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportInternet"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportInternet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.olvListaServizi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTotRadio As System.Windows.Forms.Label
    Friend WithEvents lblTotTv As System.Windows.Forms.Label
    Friend WithEvents lblinfo1 As System.Windows.Forms.Label
    Friend WithEvents lblinfo2 As System.Windows.Forms.Label
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btDownload As System.Windows.Forms.Button
    Friend WithEvents lblInfo4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optFrocus As System.Windows.Forms.RadioButton
    Friend WithEvents optSatChart As System.Windows.Forms.RadioButton
    Friend WithEvents optSatBeam As System.Windows.Forms.RadioButton
    Friend WithEvents optKing As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkRADIO As System.Windows.Forms.CheckBox
    Friend WithEvents chkTV As System.Windows.Forms.CheckBox
    Friend WithEvents btApplica As System.Windows.Forms.Button
    Friend WithEvents olvListaServizi As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvSatellite As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTotTV As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvTotRADIO As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Olvid As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSelezionaElementi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsDeselezionaElementi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblinfo5 As System.Windows.Forms.Label
    Friend WithEvents chkUpper As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As UserPaintProgressBarExample
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
