<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.OlvListaCanaliPicon = New BrightIdeasSoftware.FastObjectListView()
        Me.OlvNomeCanale = New BrightIdeasSoftware.OLVColumn()
        Me.OlvPosSat = New BrightIdeasSoftware.OLVColumn()
        Me.OlvFrequenza = New BrightIdeasSoftware.OLVColumn()
        Me.Olvpolar = New BrightIdeasSoftware.OLVColumn()
        Me.OlvSID = New BrightIdeasSoftware.OLVColumn()
        Me.olvPath = New BrightIdeasSoftware.OLVColumn()
        Me.Olvpicon = New BrightIdeasSoftware.OLVColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.OlvListaCanaliPicon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OlvListaCanaliPicon
        '
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.OlvNomeCanale)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.OlvPosSat)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.OlvFrequenza)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.Olvpolar)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.OlvSID)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.olvPath)
        Me.OlvListaCanaliPicon.AllColumns.Add(Me.Olvpicon)
        Me.OlvListaCanaliPicon.AlternateRowBackColor = System.Drawing.Color.AliceBlue
        Me.OlvListaCanaliPicon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.OlvListaCanaliPicon.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvNomeCanale, Me.OlvPosSat, Me.OlvFrequenza, Me.Olvpolar, Me.OlvSID, Me.olvPath, Me.Olvpicon})
        Me.OlvListaCanaliPicon.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OlvListaCanaliPicon.FullRowSelect = True
        Me.OlvListaCanaliPicon.HasCollapsibleGroups = False
        Me.OlvListaCanaliPicon.HeaderWordWrap = True
        Me.OlvListaCanaliPicon.HideSelection = False
        Me.OlvListaCanaliPicon.Location = New System.Drawing.Point(12, 12)
        Me.OlvListaCanaliPicon.Name = "OlvListaCanaliPicon"
        Me.OlvListaCanaliPicon.ShowGroups = False
        Me.OlvListaCanaliPicon.ShowImagesOnSubItems = True
        Me.OlvListaCanaliPicon.Size = New System.Drawing.Size(1364, 508)
        Me.OlvListaCanaliPicon.TabIndex = 6
        Me.OlvListaCanaliPicon.UnfocusedHighlightForegroundColor = System.Drawing.Color.White
        Me.OlvListaCanaliPicon.UseAlternatingBackColors = True
        Me.OlvListaCanaliPicon.UseCompatibleStateImageBehavior = False
        Me.OlvListaCanaliPicon.UseFilterIndicator = True
        Me.OlvListaCanaliPicon.UseFiltering = True
        Me.OlvListaCanaliPicon.View = System.Windows.Forms.View.Details
        Me.OlvListaCanaliPicon.VirtualMode = True
        '
        'OlvNomeCanale
        '
        Me.OlvNomeCanale.AspectName = "NomeCanale"
        Me.OlvNomeCanale.MaximumWidth = 200
        Me.OlvNomeCanale.MinimumWidth = 200
        Me.OlvNomeCanale.Text = "Canale"
        Me.OlvNomeCanale.Width = 200
        '
        'OlvPosSat
        '
        Me.OlvPosSat.AspectName = "satPos"
        Me.OlvPosSat.MaximumWidth = 60
        Me.OlvPosSat.MinimumWidth = 60
        Me.OlvPosSat.Sortable = False
        Me.OlvPosSat.Text = "Satellite"
        '
        'OlvFrequenza
        '
        Me.OlvFrequenza.AspectName = "frequency"
        Me.OlvFrequenza.Sortable = False
        Me.OlvFrequenza.Text = "Frequenza"
        Me.OlvFrequenza.Width = 100
        '
        'Olvpolar
        '
        Me.Olvpolar.AspectName = "polar"
        Me.Olvpolar.MaximumWidth = 20
        Me.Olvpolar.MinimumWidth = 20
        Me.Olvpolar.Text = "polar"
        Me.Olvpolar.Width = 20
        '
        'OlvSID
        '
        Me.OlvSID.AspectName = "SID"
        Me.OlvSID.Sortable = False
        Me.OlvSID.Text = "SID"
        '
        'olvPath
        '
        Me.olvPath.AspectName = "path"
        Me.olvPath.FillsFreeSpace = True
        Me.olvPath.MaximumWidth = 1400
        Me.olvPath.MinimumWidth = 100
        Me.olvPath.Text = "Picon"
        Me.olvPath.Width = 700
        '
        'Olvpicon
        '
        Me.Olvpicon.CellVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.Olvpicon.FillsFreeSpace = True
        Me.Olvpicon.ImageAspectName = "picon"
        Me.Olvpicon.MaximumWidth = -1
        Me.Olvpicon.MinimumWidth = 100
        Me.Olvpicon.Text = "image"
        Me.Olvpicon.Width = 100
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(273, 533)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(257, 31)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Seleziona cartella Picons Spark2"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1188, 533)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(188, 31)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Esegui"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 533)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(239, 31)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Seleziona cartella Picons E2"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1390, 576)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OlvListaCanaliPicon)
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.OlvListaCanaliPicon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OlvListaCanaliPicon As BrightIdeasSoftware.FastObjectListView
    Friend WithEvents OlvNomeCanale As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvPosSat As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvFrequenza As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvSID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvPath As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Olvpicon As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Olvpolar As BrightIdeasSoftware.OLVColumn
End Class
