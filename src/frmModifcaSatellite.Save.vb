' Edits the in-memory satellite, transponder, channel and favourite lists through a tree and a
' property grid. Selecting a tree node stores its key values in the *_orig fields, sets
' TipoOperazione and loads the grid. Saving reads the grid rows back by fixed row index and
' applies them, by that code, to every record that still matches the stored keys. The grid's row
' order must therefore match what the loading routines put there. A pending edit (flag_modificato)
' is offered for saving when the user clicks the tree or the close button, and the tree is then
' rebuilt with CaricaRoot.
Imports System
Imports System.Linq
Imports System.Windows.Forms
Imports System.ComponentModel.ByteConverter
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Math

Partial Public Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads typenode, position and the tuning fields late-bound, so the selected object must
    ''' expose those members. A node is matched back to its list record by those values, and
    ''' List.Find returns only the first match.
    ''' </summary>
    Private Sub TreeListView1_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
           Handles TreeListView1.SelectedIndexChanged

        If TreeListView1.SelectedObject Is Nothing Then Exit Sub

        Dim objAppo1 As Object
        objAppo1 = TreeListView1.SelectedObject

        ' Root nodes are satellites keyed by position and name. Position 8888 gets code 6 and
        ' every other position gets code 1. Because SalvaTPPropertyGrid has no branch for 6, a
        ' root at 8888 is loaded into the grid but never saved.
        If objAppo1.typenode = "root" Then

            Dim tbApp As New ListaSatelliti

            ' SalvaTPPropertyGrid later uses these fields as the keys that find the records to
            ' change, so they must be set before the grid is edited.
            wposSat_orig = objAppo1.position
            wsatName_orig = objAppo1.satName

            tbApp = tb_ListaSatelliti.Find(Function(f) f.position = wposSat_orig And f.SatName = wsatName_orig)

            Dim intAppo As Integer = tbApp.position
            Dim shtAppo As Short = Math.Abs(intAppo)

            If objAppo1.position = 8888 Then
                TipoOperazione = 6
            Else
                TipoOperazione = 1
            End If

            CaricaSatPropertyGrid(tbApp, TipoOperazione)

        End If

        ' Transponder nodes are keyed by position, frequency, symbol rate, polarization and FEC.
        ' Position 8888 gets code 3, whose grid holds bandwidth, code rates and guard interval.
        ' Any other position gets code 2, whose grid holds LNB and stream fields.
        If objAppo1.typenode = "tp" Then

            Dim tbApp As New ListaSatelliti

            wposSat_orig = objAppo1.position
            wFrequency_orig = objAppo1.frequency
            wSymRate_orig = objAppo1.symbol_rate
            wPolarization_orig = objAppo1.polarization
            wFEC_orig = objAppo1.fec_inner


            tbApp = tb_ListaSatelliti.Find(Function(f) (f.position = wposSat_orig) And
                                                       (f.frequency = wFrequency_orig) And
                                                       (f.symbol_rate = wSymRate_orig) And
                                                       (f.polarization = wPolarization_orig) And
                                                       (f.fec_inner = wFEC_orig))


            If objAppo1.position <> 8888 Then

                Dim intAppo As Integer = tbApp.position
                Dim shtAppo As Short = Math.Abs(intAppo)

                TipoOperazione = 2
                CaricaTPPropertyGrid(tbApp, TipoOperazione)

            Else

                TipoOperazione = 3
                CaricaTPPropertyGrid(tbApp, TipoOperazione)

            End If

        End If

    End Sub

    ''' <summary>
    ''' flag_modificato is cleared even when the save returns early on a conversion error.
    ''' Rebuilding the tree lets renamed or moved satellites appear under their new keys.
    ''' </summary>
    Private Sub btSalva_Click(sender As Object, e As System.EventArgs) Handles btSalva.Click

        SalvaTPPropertyGrid()

        flag_modificato = False

        ObjectListView1.Refresh()
        CaricaRoot()

    End Sub

    ''' <summary>
    ''' Rows are read from sub-item 2 of ObjectListView1 by fixed row number, so each branch depends
    ''' on the order in which the grid was filled. An empty grid returns at once, and a code of 6 or
    ''' any value outside 1 to 5 changes nothing.
    ''' </summary>
    Private Sub SalvaTPPropertyGrid()

        If ObjectListView1.Items.Count = 0 Then Exit Sub

        If TipoOperazione = 1 Then

            ' Row 1 holds the magnitude and row 2 the direction. "E" keeps the value positive and
            ' any other text negates it, so "19" with "E" gives 19 and "30" with "W" gives -30.
            ' Text that does not fit a Short throws.
            wPosSat = CShort(CShort(ObjectListView1.Items(1).SubItems(2).Text) *
                      If(ObjectListView1.Items(2).SubItems(2).Text = "E", 1, -1))

            ' The query is lazy and is evaluated as it is walked. The loop changes fields of each
            ' element rather than the list itself, so enumeration is not disturbed.
            Dim queryLinq = From tbapp1 In tb_ListaSatelliti
                            Where tbapp1.position = wposSat_orig And tbapp1.SatName = wsatName_orig

            For Each tb As ListaSatelliti In queryLinq

                tb.SatName = ObjectListView1.Items(0).SubItems(2).Text
                tb.position = wPosSat

            Next

            ' Channels and favourites hold their own satPos and NomeSatellite fields, so both
            ' lists are matched with the same old keys and given the new name and position.
            Dim query2Linq = From tbapp1 In tb_ListaCanaliGenerali
                             Where tbapp1.satPos = wposSat_orig And tbapp1.NomeSatellite = wsatName_orig

            For Each el In query2Linq

                el.NomeSatellite = ObjectListView1.Items(0).SubItems(2).Text
                el.satPos = wPosSat

            Next

            Dim query3Linq = From tbapp1 In tb_ListaPreferiti
                             Where tbapp1.satPos = wposSat_orig And tbapp1.NomeSatellite = wsatName_orig

            For Each el In query3Linq

                el.NomeSatellite = ObjectListView1.Items(0).SubItems(2).Text
                el.satPos = wPosSat

            Next

        End If

        If TipoOperazione = 2 Then

            wSatName = ObjectListView1.Items(0).SubItems(2).Text

            ' Every satellite record sharing all five stored keys is updated, not only the one
            ' loaded into the grid.
            Dim queryLinq = From tbapp1 In tb_ListaSatelliti
                            Where tbapp1.position = wposSat_orig And
                            tbapp1.frequency = wFrequency_orig And
                            tbapp1.symbol_rate = wSymRate_orig And
                            tbapp1.polarization = wPolarization_orig And
                            tbapp1.fec_inner = wFEC_orig

            ' Numeric and boolean rows are converted before any entry is changed, so text that does
            ' not convert leaves every record as it was.
            Dim vFreq, vSymRateCh, vTID, vNID, vIsi, vPlsMode As Integer
            Dim vSymRate, vPlsCode As Long
            Dim vLnbPower As Byte
            Dim vTone, vK22, vV12 As Boolean
            Dim vLnbLow, vLnbHigh As UShort
            Try
                vFreq = CInt(ObjectListView1.Items(3).SubItems(2).Text)
                vSymRate = CLng(ObjectListView1.Items(4).SubItems(2).Text)
                ' Row 4 is converted twice: to Long for the satellite's symbol_rate and to Integer
                ' for the channel's SymRate. A value above Integer range therefore aborts the
                ' whole save, even though the Long could hold it.
                vSymRateCh = CInt(ObjectListView1.Items(4).SubItems(2).Text)
                vLnbPower = CByte(ObjectListView1.Items(12).SubItems(2).Text)
                ' CBool accepts "True", "False" or numeric text. Any other text throws
                ' InvalidCastException and stops the save before any row is changed.
                vTone = CBool(ObjectListView1.Items(14).SubItems(2).Text)
                vK22 = CBool(ObjectListView1.Items(15).SubItems(2).Text)
                vV12 = CBool(ObjectListView1.Items(16).SubItems(2).Text)
                vLnbLow = CUShort(ObjectListView1.Items(17).SubItems(2).Text)
                vLnbHigh = CUShort(ObjectListView1.Items(18).SubItems(2).Text)
                vTID = CInt(ObjectListView1.Items(19).SubItems(2).Text)
                vNID = CInt(ObjectListView1.Items(20).SubItems(2).Text)
                vIsi = CInt(ObjectListView1.Items(21).SubItems(2).Text)
                vPlsCode = CLng(ObjectListView1.Items(22).SubItems(2).Text)
                vPlsMode = CInt(ObjectListView1.Items(23).SubItems(2).Text)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' Text rows such as polarization and FEC are copied as typed, without any check.
            For Each tb As ListaSatelliti In queryLinq

                tb.frequency = vFreq
                tb.symbol_rate = vSymRate

                tb.polarization = ObjectListView1.Items(5).SubItems(2).Text
                tb.fec_inner = ObjectListView1.Items(6).SubItems(2).Text
                tb.inversion = ObjectListView1.Items(7).SubItems(2).Text
                tb.modulation = ObjectListView1.Items(8).SubItems(2).Text
                tb.system = ObjectListView1.Items(9).SubItems(2).Text
                tb.pilot = ObjectListView1.Items(10).SubItems(2).Text
                tb.rolloff = ObjectListView1.Items(11).SubItems(2).Text
                tb.lnb_power = vLnbPower
                tb.lnb_type = ObjectListView1.Items(13).SubItems(2).Text
                tb.toneburst = vTone
                tb.k22 = vK22
                tb.v12 = vV12
                tb.lnb_low = vLnbLow
                tb.lnb_high = vLnbHigh
                tb.TID = vTID
                tb.NID = vNID
                tb.input_stream_id = vIsi
                tb.pls_code = vPlsCode
                tb.pls_mode = vPlsMode

            Next


            ' Channels are matched on the original keys, which the satellite updates above leave
            ' untouched. Only frequency, symbol rate, the text tuning rows, TID and NID reach the
            ' channels. LNB, stream id and PLS values stay on the satellite records only.
            Dim query2Linq = From tbapp1 In tb_ListaCanaliGenerali
                             Where tbapp1.satPos = wposSat_orig And
                            tbapp1.frequency = wFrequency_orig And
                            tbapp1.SymRate = wSymRate_orig And
                            tbapp1.Polarization = wPolarization_orig And
                            tbapp1.FEC = wFEC_orig


            For Each el In query2Linq

                el.frequency = vFreq
                el.SymRate = vSymRateCh

                el.Polarization = ObjectListView1.Items(5).SubItems(2).Text
                el.FEC = ObjectListView1.Items(6).SubItems(2).Text
                el.Inversion = ObjectListView1.Items(7).SubItems(2).Text
                el.Modulation = ObjectListView1.Items(8).SubItems(2).Text
                el.StandardTrasm = ObjectListView1.Items(9).SubItems(2).Text
                el.pilot = ObjectListView1.Items(10).SubItems(2).Text
                el.RollOff = ObjectListView1.Items(11).SubItems(2).Text
                el.TID = vTID
                el.NID = vNID

            Next

        End If

        ' In the code 3 layout, frequency is row 1 and rows 2 to 9 hold the fields from bandwidth
        ' to the FTA flag. These indexes differ from those used for code 2.
        If TipoOperazione = 3 Then

            wSatName = ObjectListView1.Items(0).SubItems(2).Text

            Dim queryLinq = From tbapp1 In tb_ListaSatelliti
                            Where tbapp1.position = wposSat_orig And
                            tbapp1.frequency = wFrequency_orig And
                            tbapp1.symbol_rate = wSymRate_orig And
                            tbapp1.polarization = wPolarization_orig And
                            tbapp1.fec_inner = wFEC_orig


            ' The frequency and MODD rows are converted before any entry is changed, so text that
            ' does not convert leaves every record as it was.
            Dim vFreq, vModd As Integer
            Try
                vFreq = CInt(ObjectListView1.Items(1).SubItems(2).Text)
                vModd = CInt(ObjectListView1.Items(8).SubItems(2).Text)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            For Each tb As ListaSatelliti In queryLinq

                tb.frequency = vFreq

                tb.BandWidth = ObjectListView1.Items(2).SubItems(2).Text
                tb.CodeRateHP = ObjectListView1.Items(3).SubItems(2).Text
                tb.CodeRateLP = ObjectListView1.Items(4).SubItems(2).Text
                tb.TrasmissionMode = ObjectListView1.Items(5).SubItems(2).Text
                tb.GuardInterval = ObjectListView1.Items(6).SubItems(2).Text
                tb.HierarchyInformation = ObjectListView1.Items(7).SubItems(2).Text
                tb.MODD = vModd
                tb.TpFTAflag = ObjectListView1.Items(9).SubItems(2).Text

            Next

            ' Channels matching the original keys receive the same values as the satellite records
            ' above.
            Dim query2Linq = From tbapp1 In tb_ListaCanaliGenerali
                             Where tbapp1.satPos = wposSat_orig And
                             tbapp1.frequency = wFrequency_orig And
                             tbapp1.SymRate = wSymRate_orig And
                             tbapp1.Polarization = wPolarization_orig And
                             tbapp1.FEC = wFEC_orig

            For Each el In query2Linq

                el.frequency = vFreq
                el.BandWidth = ObjectListView1.Items(2).SubItems(2).Text
                el.CodeRateHP = ObjectListView1.Items(3).SubItems(2).Text
                el.CodeRateLP = ObjectListView1.Items(4).SubItems(2).Text
                el.TrasmissionMode = ObjectListView1.Items(5).SubItems(2).Text
                el.GuardInterval = ObjectListView1.Items(6).SubItems(2).Text
                el.HierarchyInformation = ObjectListView1.Items(7).SubItems(2).Text
                el.MODD = vModd
                el.TpFTAflag = ObjectListView1.Items(9).SubItems(2).Text

            Next

        End If

        ' Code 4 appends a new satellite with frequency 0 and flags 0, carrying only a name and a
        ' signed position.
        If TipoOperazione = 4 Then

            ' Uses the same sign rule as code 1: any direction other than "E" makes the position
            ' negative.
            wPosSat = CShort(CShort(ObjectListView1.Items(1).SubItems(2).Text) *
                  If(ObjectListView1.Items(2).SubItems(2).Text = "E", 1, -1))

            Dim tbApp As New ListaSatelliti

            tbApp.SatName = ObjectListView1.Items(0).SubItems(2).Text
            tbApp.position = wPosSat
            tbApp.frequency = 0

            ' The new id is the largest existing id plus one, so ids 1, 4, 7 give 8, and 1 when
            ' tb_ListaSatelliti is empty.
            tbApp.id = If(tb_ListaSatelliti.Count = 0, 1, tb_ListaSatelliti.Select(Function(tb As ListaSatelliti)(tb.id)). _
                           Max() + 1)
            tbApp.flags = 0

            tb_ListaSatelliti.Add(tbApp)

        End If

        ' Code 5 appends one transponder record. Conversions run inline as fields are filled, so a
        ' row that fails to convert throws out of the method before Add and leaves the list
        ' unchanged. Rows 21 to 23 are not read, so stream id and PLS values are not set here.
        If TipoOperazione = 5 Then

            wPosSat = CShort(CShort(ObjectListView1.Items(1).SubItems(2).Text) *
                  If(ObjectListView1.Items(2).SubItems(2).Text = "E", 1, -1))

            Dim tbApp As New ListaSatelliti

            ' Uses the same rule as code 4: the largest existing id plus one, or 1 for an empty
            ' list.
            tbApp.id = If(tb_ListaSatelliti.Count = 0, 1, tb_ListaSatelliti.Select(Function(tb As ListaSatelliti)(tb.id)). _
                          Max() + 1)

            tbApp.SatName = ObjectListView1.Items(0).SubItems(2).Text
            tbApp.position = wPosSat

            tbApp.frequency = CInt(ObjectListView1.Items(3).SubItems(2).Text)
            tbApp.symbol_rate = CLng(ObjectListView1.Items(4).SubItems(2).Text)
            tbApp.polarization = ObjectListView1.Items(5).SubItems(2).Text
            tbApp.fec_inner = ObjectListView1.Items(6).SubItems(2).Text
            tbApp.inversion = ObjectListView1.Items(7).SubItems(2).Text
            tbApp.modulation = ObjectListView1.Items(8).SubItems(2).Text
            tbApp.system = ObjectListView1.Items(9).SubItems(2).Text
            tbApp.pilot = ObjectListView1.Items(10).SubItems(2).Text
            tbApp.rolloff = ObjectListView1.Items(11).SubItems(2).Text
            tbApp.lnb_power = CByte(ObjectListView1.Items(12).SubItems(2).Text)
            tbApp.lnb_type = ObjectListView1.Items(13).SubItems(2).Text
            tbApp.toneburst = CBool(ObjectListView1.Items(14).SubItems(2).Text)
            tbApp.k22 = CBool(ObjectListView1.Items(15).SubItems(2).Text)
            tbApp.v12 = CBool(ObjectListView1.Items(16).SubItems(2).Text)
            tbApp.lnb_low = CUShort(ObjectListView1.Items(17).SubItems(2).Text)
            tbApp.lnb_high = CUShort(ObjectListView1.Items(18).SubItems(2).Text)
            tbApp.TID = CInt(ObjectListView1.Items(19).SubItems(2).Text)
            tbApp.NID = CInt(ObjectListView1.Items(20).SubItems(2).Text)

            tb_ListaSatelliti.Add(tbApp)

        End If

    End Sub

    ''' <summary>
    ''' Runs on mouse down over the tree or the close button. When a node is selected and
    ''' flag_modificato is set, the user is asked whether to save, and the save uses the *_orig keys
    ''' stored at the last selection. Declining leaves the flag set, so the question returns on the
    ''' next click.
    ''' </summary>
    Private Sub ObjectListView_Selected(sender As Object, e As System.EventArgs) _
                Handles TreeListView1.MouseDown, btChiudi.MouseDown

        If Not (TreeListView1.SelectedObject Is Nothing) Then

            If flag_modificato = True Then
                Dim fMessage As New frmMessageBox("input", messageIcon.info, msg016)
                fMessage.ShowDialog()
                Me.Refresh()

                If fMessage.Risposta = True Then
                    SalvaTPPropertyGrid()
                    flag_modificato = False
                End If

                ' The sender is read late-bound. For the close button, btChiudi_Click runs and the
                ' tree is not rebuilt.
                If sender.name = "btChiudi" Then
                    Call btChiudi_Click(sender, e)
                    Exit Sub
                End If

                ' The saved index is positional, so if the rebuild changes the row order, a
                ' different node may end up selected.
                Dim wIndice As Integer = TreeListView1.SelectedIndex
                CaricaRoot()
                ' Reselects the row at the same place once CaricaRoot has rebuilt the tree.
                TreeListView1.SelectedIndex = wIndice
            End If

        End If

    End Sub

End Class
