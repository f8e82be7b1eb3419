Partial Class eSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents OlvFrequenza As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvSID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tss_Tot_Canali_TV As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_Tot_Canali_Radio As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_Tot_Canali_Dati As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_Tot_Canali_IPTV As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_Tot_Canali_in_lista As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblListaCanali As System.Windows.Forms.Label
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents olvListaBouquet As BrightIdeasSoftware.FastObjectListView
    Friend WithEvents OlvBouquetName As BrightIdeasSoftware.OLVColumn
    Friend WithEvents StatusStrip4 As System.Windows.Forms.StatusStrip
    Friend WithEvents tss_Tot_Bouquet As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents olvListaPreferiti As BrightIdeasSoftware.FastObjectListView
    Friend WithEvents olvPrefCanale As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvPrefStatus As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvPrefSat As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvPrefSID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvPrefFreq As BrightIdeasSoftware.OLVColumn
    Friend WithEvents StatusStrip5 As System.Windows.Forms.StatusStrip
    Friend WithEvents tss_Tot_CanaliPreferiti As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblBouquet As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lblPreferiti As System.Windows.Forms.Label
    Friend WithEvents bt_max As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents bt_min As System.Windows.Forms.Button
    Friend WithEvents lblixvovo As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1_Strumenti_GestioneSatellite As System.Windows.Forms.Button
    Friend WithEvents cmsListaPreferiti As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsListaPreferiti_InserisciMarker As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_ModificaMarker As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsListaPreferiti_CancellaPreferiti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsListaPreferiti_Copia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Taglia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Incolla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Blocca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Blocca_Attiva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Blocca_Disattiva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Nascondi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListaPreferiti_Nascondi_Attiva As System.Windows.Forms.ToolStripMenuItem

End Class
