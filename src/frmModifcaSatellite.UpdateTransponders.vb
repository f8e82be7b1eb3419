Partial Public Class frmModifcaSatellite
    Inherits Form

    ''' <summary>
    ''' Adds, for each distinct channel-derived transponder below position 8888, a satellite record
    ''' only when no matching record exists, leaving existing records untouched, then reports the
    ''' counts.
    ''' </summary>
    Private Sub btAggiornaTP_Click(sender As Object, e As EventArgs) Handles btaggiungiSatellite.Click
        'leggo i tp validi dei canali
        Dim re = From r As ListaCanali In tb_ListaCanaliGenerali _
           Where r.satPos < 8888 _
           Order By r.satPos, r.frequency, r.FEC, r.SymRate, r.input_stream_id _
           Select r.satPos, r.NomeSatellite, r.frequency, r.FEC, r.SymRate, r.Polarization, r.TID, r.NID, r.input_stream_id, r.pls_code _
           , r.pls_mode, r.Inversion, r.Modulation, r.StandardTrasm, r.pilot, r.RollOff, r.BandWidth, r.CodeRateHP, r.CodeRateLP, r.TrasmissionMode _
           , r.GuardInterval, r.HierarchyInformation, r.MODD, r.TpFTAflag _
           Distinct
        Dim reSat = From answer As ListaSatelliti In tb_ListaSatelliti _
          Where answer.position < 8888 _
          Order By answer.position, answer.frequency, answer.fec_inner, answer.symbol_rate, answer.input_stream_id _
          Select answer.position, answer.frequency, answer.fec_inner, answer.symbol_rate, answer.polarization, answer.TID, answer.NID, answer.input_stream_id, answer.pls_code, answer.pls_mode Distinct

        Dim a = From answer In reSat Select answer.position Distinct
        Dim r_a = a.Count
        Dim a_a = From answer In reSat Select answer.frequency
        ' This count is taken before the loop adds anything, so the message reports records
        ' present beforehand; duplicate frequencies count once per distinct satellite row.
        Dim r_a_a = a_a.Count

        Dim conta_re = From answer In re Select answer.satPos Distinct
        Dim r_count As Integer = conta_re.Count

        Dim conta_re_freq = From answer In re Select answer.frequency
        Dim r_count_freq As Integer = conta_re_freq.Count

        Dim scartati As Integer = 0
        Dim aggiunti As Integer = 0
        For Each r In re
            ' The match key is position, frequency, FEC, symbol rate, stream id, PLS code, PLS
            ' mode and polarization. Rows of re that differ only in other fields, such as TID or
            ' modulation, share a key. The first one adds a record, and later ones find it and are
            ' counted as discarded.
            Dim Tpchiave = tb_ListaSatelliti.Find(Function(f) f.position = r.satPos And f.frequency = r.frequency _
                     And f.fec_inner = r.FEC And f.symbol_rate = r.SymRate And f.input_stream_id = r.input_stream_id _
                     And f.pls_code = r.pls_code And f.pls_mode = r.pls_mode And f.polarization = r.Polarization)

            If (Tpchiave Is Nothing) Then
                'aggiungo 
                aggiunti += 1
                Dim T As New ListaSatelliti
                With T
                    ' The new id is one more than the highest id in the list, or 1 when the list
                    ' is empty. For example, with ids 3 and 7 present, the first added record gets
                    ' 8 and the next gets 9. Each pass scans the whole list.
                    .id = If(tb_ListaSatelliti.Count = 0, 1, tb_ListaSatelliti.Select(Function(tb) tb.id).Max + 1)
                    .SatName = r.NomeSatellite
                    .flags = 0
                    .position = r.satPos
                    .frequency = r.frequency
                    .symbol_rate = r.SymRate
                    .polarization = r.Polarization
                    .fec_inner = r.FEC
                    .inversion = r.Inversion
                    .modulation = r.Modulation
                    .system = r.StandardTrasm
                    .pilot = r.pilot
                    .rolloff = r.RollOff
                    .TID = r.TID
                    .NID = r.NID
                    .BandWidth = r.BandWidth
                    .TrasmissionMode = r.TrasmissionMode
                    .GuardInterval = r.GuardInterval
                    .HierarchyInformation = r.HierarchyInformation
                    .MODD = r.MODD
                    .TpFTAflag = r.TpFTAflag
                    .input_stream_id = r.input_stream_id
                    .pls_code = r.pls_code
                    .pls_mode = r.pls_mode
                End With
                ' Adding inside the loop makes later iterations see this record in the Find above.
                tb_ListaSatelliti.Add(T)
            Else
                ' A discarded row changes nothing; the existing record keeps its own values.
                scartati += 1
            End If
        Next

        ' aggiunti plus scartati equals the number of distinct rows in re.
        Dim frmApp As New ESettings_.frmMessageBox("display", messageIcon.info, "Record già presenti in lista SATELLITE : " & r_a_a.ToString & vbLf & _
                                                    "Record scartati in lista canali : " & scartati.ToString & vbLf & "Record da aggiungere : " & aggiunti.ToString)
        frmApp.ShowDialog()
    End Sub

End Class
