' Handles two context-menu actions on the bouquet list: renaming one bouquet and exporting the
' selected bouquets to a pipe-delimited .dsc text file. Rename takes the new name from an input
' dialog and writes it into the favourites table, tb_ListaPreferiti, then rebuilds the list.
' Export left-joins each selected bouquet's favourites to the channel table tb_ListaCanaliGenerali
' and writes one line per favourite. When the channel exists, that line also gets channel, tuning
' and LNB fields, with the LNB fields taken from tb_ListaSatelliti.
Imports System.IO
Imports System.IO.Ports
Imports System.Deployment.Application
Imports System.Net.NetworkInformation
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

    Private Sub cmsListaBouquet_Modifica_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaBouquet_Modifica.Click
        Dim IDBouquet As Integer
        Dim frmInputBox As frmInputBox
        With olvListaBouquet
            ' With nothing selected the handler returns before creating the dialog.
            If .SelectedObjects.Count = 0 Then Exit Sub
            frmInputBox = New frmInputBox
            IDBouquet = 0
            frmInputBox.Testo = "Modifica Bouquet"
            With olvListaBouquet.SelectedObjects
                ' Only the first selected item is renamed, even when several bouquets are
                ' selected; its current name pre-fills the input box.
                frmInputBox.txtInput.Text = .Item(0).BouquetName
                frmInputBox.ShowDialog()
                ' The dialog reports a confirmed entry through its Tag, which then carries the new
                ' name; otherwise nothing is changed.
                If frmInputBox.Tag <> Nothing Then
                    IDBouquet = .Item(0).idBouquet
                    ' The name is stored on each favourite row, so every row sharing the bouquet
                    ' id is updated, not the list item itself.
                    tb_ListaPreferiti.FindAll(Function(tb1) (tb1.IDBouquet = IDBouquet)).ForEach(Sub(tb1) tb1.BouquetName = frmInputBox.Tag)
                    ' The list is rebuilt from the updated table, so the new name only becomes
                    ' visible after this call.
                    refresh_olvListaBouquet()
                    ' The selection index is saved after the rebuild so it matches the refreshed
                    ' list.
                    pos_ListaBouquet = olvListaBouquet.SelectedIndex
                End If
            End With
            ' The dialog is disposed whether the rename was confirmed or not.
            frmInputBox.Dispose()
        End With
    End Sub
    Private Sub cmsListaBouquet_Esporta_Click(sender As System.Object, e As System.EventArgs) Handles cmsListaBouquet_Esporta.Click
        Dim outputFile As StreamWriter = Nothing
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "eSettings+ import/export (*.dsc) |*.dsc;"
        Dim Righe As String
        Dim NomeFile As String
        Dim Canale As String
        Dim idxSatLista As Integer
        ' Cancelling returns before the wait cursor is set and before any file is created.
        If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        NomeFile = saveFileDialog1.FileName
        saveFileDialog1.Dispose()
        ' Pending window messages are processed so the form repaints after the dialog closes,
        ' before the export begins.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' The Finally block restores the cursor and closes the file even if a write throws; the
        ' exception still propagates, so the completion message is then not shown.
        Try
        ' The second argument False overwrites any existing file rather than appending.
        outputFile = My.Computer.FileSystem.OpenTextFileWriter(NomeFile, False)
        outputFile.WriteLine("eSettings+ - bouquet export")
        For Each objSatellite As Object In olvListaBouquet.SelectedObjects
            Dim nb As Object = objSatellite.idbouquet
            ' The Group Join followed by DefaultIfEmpty makes a left outer join, so a favourite
            ' with no matching channel id is kept with tb_chan set to Nothing.
            Dim cn = From tb1 In tb_ListaPreferiti Where tb1.IDBouquet = nb _
                Group Join tb2 In tb_ListaCanaliGenerali _
                On tb1.idChannel Equals tb2.id Into tbList1 = Group _
                Distinct _
                From tb3 In tbList1.DefaultIfEmpty _
                Select tb_pref = tb1, tb_chan = tb3
            Canale = ""
            For Each cr In cn
                If cr.tb_pref.IDBouquet <> objSatellite.idBouquet Then Continue For
                ' Plain assignment rather than &= starts a fresh line for each favourite.
                Canale = cr.tb_pref.IDBouquet.ToString & "|"
                Canale &= cr.tb_pref.IDPreferiti.ToString & "|"
                ' A missing channel is written as -1. For example, a favourite pointing at channel
                ' 57 when no channel 57 exists gets -1 here, and its line ends after the ten
                ' favourite fields.
                Canale &= If(cr.tb_chan Is Nothing, "-1", cr.tb_pref.idChannel.ToString) & "|"
                Canale &= cr.tb_pref.satPos.ToString & "|"
                ' Any pipe inside a text value becomes a space, so the separator count per line
                ' stays fixed.
                Canale &= Replace(cr.tb_pref.NomeSatellite, "|", " ") & "|"
                Canale &= Replace(cr.tb_pref.BouquetName, "|", " ") & "|"
                Canale &= Replace(cr.tb_pref.CanaleName, "|", " ") & "|"
                Canale &= cr.tb_pref.TypeBouquet.ToString & "|"
                Canale &= cr.tb_pref.SID.ToString & "|"
                Canale &= cr.tb_pref.FavoriteType.ToString & "|"
                ' Channel, tuning, stream and LNB fields are appended only when idChannel is not
                ' -1 and the channel is found, else those lines carry just the ten favourite fields,
                ' with -1 as the channel id of a favourite whose channel is gone.
                If cr.tb_pref.idChannel <> -1 AndAlso cr.tb_chan IsNot Nothing Then
                    ' The satellite is matched on both orbital position and name; the index is
                    ' read only by the LNB fields appended at the end of the line.
                    idxSatLista = tb_ListaSatelliti.FindIndex(Function(tb1) tb1.position = cr.tb_chan.satPos AndAlso tb1.SatName = cr.tb_chan.NomeSatellite)
                    Canale &= cr.tb_chan.id.ToString & "|"
                    Canale &= cr.tb_chan.typeCanale.ToString & "|"
                    Canale &= cr.tb_chan.NameSpaces & "|"
                    Canale &= Replace(cr.tb_chan.NomeCanale, "|", " ") & "|"
                    Canale &= Replace(cr.tb_chan.Provider, "|", " ") & "|"
                    Canale &= Replace(cr.tb_chan.NomeSatellite, "|", " ") & "|"
                    Canale &= cr.tb_chan.TID.ToString & "|"
                    Canale &= cr.tb_chan.NID.ToString & "|"
                    Canale &= cr.tb_chan.SID.ToString & "|"
                    Canale &= cr.tb_chan.frequency.ToString & "|"
                    Canale &= cr.tb_chan.SymRate.ToString & "|"
                    Canale &= cr.tb_chan.Polarization & "|"
                    Canale &= cr.tb_chan.FEC & "|"
                    Canale &= cr.tb_chan.satPos.ToString & "|"
                    Canale &= cr.tb_chan.Inversion & "|"
                    Canale &= cr.tb_chan.StandardTrasm & "|"
                    Canale &= cr.tb_chan.TrasponderFlag.ToString & "|"
                    Canale &= cr.tb_chan.Modulation & "|"
                    Canale &= cr.tb_chan.RollOff & "|"
                    Canale &= cr.tb_chan.pilot & "|"
                    Canale &= cr.tb_chan.BandWidth & "|"
                    Canale &= cr.tb_chan.CodeRateHP & "|"
                    Canale &= cr.tb_chan.CodeRateLP & "|"
                    Canale &= cr.tb_chan.TrasmissionMode & "|"
                    Canale &= cr.tb_chan.GuardInterval & "|"
                    Canale &= cr.tb_chan.HierarchyInformation & "|"
                    Canale &= cr.tb_chan.MODD.ToString & "|"
                    Canale &= cr.tb_chan.TpFTAflag & "|"
                    Canale &= cr.tb_chan.VPID.ToString & "|"
                    Canale &= cr.tb_chan.PCRPID.ToString & "|"
                    Canale &= cr.tb_chan.AC3PID.ToString & "|"
                    Canale &= cr.tb_chan.PMTPID.ToString & "|"
                    Canale &= cr.tb_chan.VType & "|"
                    Canale &= cr.tb_chan.AudioChannel.ToString & "|"
                    Canale &= cr.tb_chan.AC3Delay.ToString & "|"
                    Canale &= cr.tb_chan.PCMDelay.ToString & "|"
                    Canale &= cr.tb_chan.SubtitlePD.ToString & "|"
                    Canale &= cr.tb_chan.TeletextPID.ToString & "|"
                    Canale &= cr.tb_chan.SFlags.ToString & "|"
                    Canale &= cr.tb_chan.ServiceNumber.ToString & "|"
                    Canale &= cr.tb_chan.Servicetype.ToString & "|"
                    Canale &= cr.tb_chan.Genere & "|"
                    Canale &= cr.tb_chan.Audio_num.ToString & "|"
                    Canale &= cr.tb_chan.Audio_pid & "|"
                    Canale &= cr.tb_chan.Audio_type & "|"
                    Canale &= cr.tb_chan.Audio_Lang & "|"
                    Canale &= cr.tb_chan.decodifica & "|"
                    Canale &= cr.tb_chan.HD.ToString & "|"
                    Canale &= cr.tb_chan.criptato.ToString & "|"
                    ' A literal dash fills this field slot, so the fields after it keep their
                    ' positions.
                    Canale &= "-|"
                    Canale &= cr.tb_chan.blocked.ToString & "|"
                    Canale &= cr.tb_chan.lock.ToString & "|"
                    Canale &= cr.tb_chan.newServ.ToString & "|"
                    Canale &= cr.tb_chan.radio.ToString & "|"
                    Canale &= cr.tb_chan.IPTV.ToString & "|"
                    Canale &= cr.tb_chan.skip.ToString & "|"
                    Canale &= cr.tb_chan.tunerA.ToString & "|"
                    Canale &= cr.tb_chan.tunerB.ToString & "|"
                    Canale &= cr.tb_chan.TV.ToString & "|"
                    Canale &= cr.tb_chan.bNoSDT.ToString & "|"
                    Canale &= cr.tb_chan.bNoPMT.ToString & "|"
                    Canale &= cr.tb_chan.url.ToString & "|"
                    ' The LNB settings are taken from the channel's satellite record rather than
                    ' from the channel itself.
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).lnb_power.ToString & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).lnb_type & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).toneburst.ToString & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).k22.ToString & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).v12.ToString & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).lnb_low.ToString & "|"
                    Canale &= tb_ListaSatelliti.Item(idxSatLista).lnb_high.ToString & "|"
                End If
                ' Every field, including the last, is followed by a pipe, so each line ends with a
                ' trailing separator.
                outputFile.WriteLine(Canale)
            Next
        Next
        Finally
            Me.Cursor = Cursors.Default
            If outputFile IsNot Nothing Then
                outputFile.Close()
                outputFile.Dispose()
            End If
        End Try
        ' The confirmation is shown only once every selected bouquet has been written and the file
        ' is closed.
        Dim frmMessageBox = New frmMessageBox("Display", messageIcon.info, msg033)
        frmMessageBox.ShowDialog()
        frmMessageBox.Dispose()
        Me.Refresh()
    End Sub
End Class
