' Partial designer half of a WinForms form that declares its controls and per-form state, and
' releases its component container on disposal. A tree list (satellite name plus SR, POL and FEC
' columns) has context menus for adding and deleting satellites and TPs. A second object list
' shows group, description and value columns, with save and close buttons and a message panel
' beside it. Class-level fields hold the public inputs, a buffer array, six snapshot values, and
' paired des_ and tip_ strings for the same 33 field names.
Imports BrightIdeasSoftware
Imports System.Security

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not on the
            ' finalizer path; components stays Nothing when no designer component needed a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and child controls, so it must run on both
            ' paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses; the four OLVColumn
    ''' fields below are the tree's columns.
    ''' </summary>
    Friend WithEvents TreeListView1 As BrightIdeasSoftware.TreeListView
    Friend WithEvents trwSatName As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trwSR As BrightIdeasSoftware.OLVColumn
    Friend WithEvents trwPOL As BrightIdeasSoftware.OLVColumn
    Friend WithEvents trwFEC As BrightIdeasSoftware.OLVColumn
    ''' <summary>
    ''' Two separate context menus are declared, one with add and delete satellite items and one
    ''' with add and delete TP items, each with its own separators.
    ''' </summary>
    Friend WithEvents cmsMenuSatellite As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btAggiungiSat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btEliminaSat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsMenuTP As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btCancellaTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAggiungiTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The object list's columns include OlvordGroup next to OlvGroup, so the list carries two
    ''' group-related columns.
    ''' </summary>
    Friend WithEvents ObjectListView1 As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDescrizione As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvValore As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents OlvordGroup As BrightIdeasSoftware.OLVColumn
    Friend WithEvents pnlScelta As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btChiudi As System.Windows.Forms.Button
    Friend WithEvents btSalva As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfomessage As System.Windows.Forms.Label
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbcreaSatellite As System.Windows.Forms.GroupBox
    Friend WithEvents btcreaSatellite As System.Windows.Forms.Button
    Friend WithEvents lblinfocreaSatellite As System.Windows.Forms.Label
    Friend WithEvents btaggiungiSatellite As System.Windows.Forms.Button
    Friend WithEvents gbaggiungiSatellite As System.Windows.Forms.GroupBox
    Friend WithEvents lblinfoaggiungiSatellite As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Public so a caller can set the row before the form is shown; it is Nothing until assigned.
    ''' </summary>
    Public rigaCanale As ListaCanali

    ''' <summary>
    ''' Six private fields typed to match a satellite name, a position, frequency, symbol rate,
    ''' polarization and FEC: strings for text values, integers for numeric ones.
    ''' </summary>
    Private wsatName_orig As String
    Private wposSat_orig As Integer
    Private wFrequency_orig As Integer
    Private wSymRate_orig As Integer
    Private wPolarization_orig As String
    Private wFEC_orig As String
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until something assigns it; code indexing
    ''' it must check that first.
    ''' </summary>
    Public tb_buff() As Buff

    ''' <summary>
    ''' Dim at class level makes these fields Private, and every String here starts as Nothing.
    ''' </summary>
    Dim ModificaSatellite As String

    ''' <summary>
    ''' The des_ block has 33 strings whose suffixes match the tip_ block one for one and in the
    ''' same order.
    ''' </summary>
    Dim des_Satellite As String
    Dim des_Terrestre As String
    Dim des_frequency As String
    Dim des_BandWidth As String
    Dim des_CodeRateHP As String
    Dim des_CodeRateLP As String
    Dim des_TrasmissionMode As String
    Dim des_GuardInterval As String
    Dim des_HierarchyInformation As String
    Dim des_MODD As String
    Dim des_TpFTAflag As String
    Dim des_Posizioneorbitale As String
    Dim des_Orientamento As String
    Dim des_SymRate As String
    Dim des_Polarization As String
    Dim des_FEC As String
    Dim des_Inversion As String
    Dim des_Modulation As String
    Dim des_StandardTrasm As String
    Dim des_Pilot As String
    Dim des_RollOff As String
    Dim des_input_stream_id As String
    Dim des_pls_code As String
    Dim des_pls_mode As String
    Dim des_lnb_power As String
    Dim des_lnb_type As String
    Dim des_toneburst As String
    Dim des_k22 As String
    Dim des_v12 As String
    Dim des_lnb_low As String
    Dim des_lnb_high As String
    Dim des_TID As String
    Dim des_NID As String

    ''' <summary>
    ''' Keep this list aligned with the des_ list when adding or removing a field name.
    ''' </summary>
    Dim tip_Satellite As String
    Dim tip_Terrestre As String
    Dim tip_frequency As String
    Dim tip_BandWidth As String
    Dim tip_CodeRateHP As String
    Dim tip_CodeRateLP As String
    Dim tip_TrasmissionMode As String
    Dim tip_GuardInterval As String
    Dim tip_HierarchyInformation As String
    Dim tip_MODD As String
    Dim tip_TpFTAflag As String
    Dim tip_Posizioneorbitale As String
    Dim tip_Orientamento As String
    Dim tip_SymRate As String
    Dim tip_Polarization As String
    Dim tip_FEC As String
    Dim tip_Inversion As String
    Dim tip_Modulation As String
    Dim tip_StandardTrasm As String
    Dim tip_Pilot As String
    Dim tip_RollOff As String
    Dim tip_input_stream_id As String
    Dim tip_pls_code As String
    Dim tip_pls_mode As String
    Dim tip_lnb_power As String
    Dim tip_lnb_type As String
    Dim tip_toneburst As String
    Dim tip_k22 As String
    Dim tip_v12 As String
    Dim tip_lnb_low As String
    Dim tip_lnb_high As String
    Dim tip_TID As String
    Dim tip_NID As String

    ''' <summary>
    ''' These names match the btSalva and btChiudi buttons.
    ''' </summary>
    Dim Salva As String
    Dim Chiudi As String

    ''' <summary>
    ''' A Boolean flag paired with a Point; they start as False and (0,0) and are public so both can
    ''' be read and set from outside the form.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

End Class
