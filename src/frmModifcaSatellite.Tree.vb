' Builds and drives the form's satellite editing views: a tree of satellites, transponders and
' channels, and a property grid of Buff rows for the item being edited. CaricaRoot groups
' tb_ListaSatelliti into root rows and wires the tree's getters, which work out expandability,
' icons and child rows (transponders from tb_ListaSatelliti, channels from
' tb_ListaCanaliGenerali). The add buttons build an empty ListaSatelliti row, set the form-wide
' TipoOperazione and pass both to one of the two grid loaders, which rebuild the shared tb_buff
' array and rebind it to ObjectListView1. Deleting a satellite removes its entries from the
' channel, satellite and favourites lists, then rebuilds the tree and the settings channel grid.
Partial Public Class frmModifcaSatellite
	Inherits System.Windows.Forms.Form

#Region "Descrizione Satellite"

#End Region
	


	''' <summary>
	''' Carica la gragliglia delle proprita' del Tp
	''' </summary>
	Sub CaricaTPPropertyGrid(ByVal rw_sat As ListaSatelliti, ByVal tpo As Integer)
		

		' Type 3 gets the 'Terrestre' layout of 10 rows (indexes 0-9); any other value gets the
		' 24-row satellite layout. ReDim without Preserve throws away the previous buffer.
		If tpo = 3 Then
			ReDim tb_buff(9)
		Else
			ReDim tb_buff(23)
		End If

		If tpo = 3 Then
			' The name row is built with the enabled flag False, so the disable step at the end
			' greys it out; every transponder parameter row is passed True.
			tb_buff(0) = New Buff(1, des_Terrestre, rw_sat.SatName, GenericTypeEditor.FreeText, Nothing, tip_Terrestre, False, 1)
		Else
			tb_buff(0) = New Buff(1, des_Satellite, rw_sat.SatName, GenericTypeEditor.FreeText, Nothing, tip_Satellite, False, 1)
			Dim wsatPos As Short
			Dim wDirectionSat As String
			' The signed position is split into magnitude and side: -192 gives 192 and "W", 130
			' gives 130 and "E"; zero counts as "E".
			wsatPos = Math.Abs(rw_sat.position)
			wDirectionSat = If(rw_sat.position < 0, "W", "E")

			tb_buff(1) = New Buff(1, des_Posizioneorbitale, wsatPos, GenericTypeEditor.IntegerText, Nothing, tip_Posizioneorbitale, False, 2)
			tb_buff(2) = New Buff(1, des_Orientamento, wDirectionSat, GenericTypeEditor.ListCombo, wtb_PuntiCardinali, tip_Orientamento, False, 3)
		End If

		' Parameter rows follow the header rows: terrestrial ones start at index 1, satellite ones
		' at index 3 after name, position and direction. In every row the last Buff argument
		' equals its index + 1.
		If tpo = 3 Then
			'Terrestre
			tb_buff(1) = New Buff(2, des_frequency, rw_sat.frequency, GenericTypeEditor.NumericText, Nothing, tip_frequency, True, 2)
			tb_buff(2) = New Buff(2, des_BandWidth, rw_sat.BandWidth, GenericTypeEditor.ListCombo, wtb_BandWidth, tip_BandWidth, True, 3)
			tb_buff(3) = New Buff(2, des_CodeRateHP, rw_sat.CodeRateHP, GenericTypeEditor.ListCombo, wtb_CodeRateHP, tip_CodeRateHP, True, 4)
			tb_buff(4) = New Buff(2, des_CodeRateLP, rw_sat.CodeRateLP, GenericTypeEditor.ListCombo, wtb_CodeRateLP, tip_CodeRateLP, True, 5)
			tb_buff(5) = New Buff(2, des_TrasmissionMode, rw_sat.TrasmissionMode, GenericTypeEditor.ListCombo, wtb_TrasmissionMode, tip_TrasmissionMode, True, 6)
			tb_buff(6) = New Buff(2, des_GuardInterval, rw_sat.GuardInterval, GenericTypeEditor.ListCombo, wtb_GuardInterval, tip_GuardInterval, True, 7)
			tb_buff(7) = New Buff(2, des_HierarchyInformation, rw_sat.HierarchyInformation, GenericTypeEditor.ListCombo, wtb_HierarchyInfo, tip_HierarchyInformation, True, 8)
			tb_buff(8) = New Buff(2, des_MODD, rw_sat.MODD, GenericTypeEditor.NumericText, Nothing, tip_MODD, True, 9)
			tb_buff(9) = New Buff(2, des_TpFTAflag, rw_sat.TpFTAflag, GenericTypeEditor.ListCombo, wtb_TpFTAFlag, tip_TpFTAflag, True, 10)
		Else
			'Satellitare
			tb_buff(3) = New Buff(2, des_frequency, rw_sat.frequency, GenericTypeEditor.NumericText, Nothing, tip_frequency, True, 4)
			tb_buff(4) = New Buff(2, des_SymRate, rw_sat.symbol_rate, GenericTypeEditor.NumericText, Nothing, tip_SymRate, True, 5)
			tb_buff(5) = New Buff(2, des_Polarization, rw_sat.polarization, GenericTypeEditor.ListCombo, wtb_pol, tip_Polarization, True, 6)
			tb_buff(6) = New Buff(2, des_FEC, rw_sat.fec_inner, GenericTypeEditor.ListCombo, wtb_FEC, tip_FEC, True, 7)
			tb_buff(7) = New Buff(2, des_Inversion, rw_sat.inversion, GenericTypeEditor.ListCombo, wtb_Inversion, tip_Inversion, True, 8)
			tb_buff(8) = New Buff(2, des_Modulation, rw_sat.modulation, GenericTypeEditor.ListCombo, wtb_Modulazione, tip_Modulation, True, 9)
			tb_buff(9) = New Buff(2, des_StandardTrasm, rw_sat.system, GenericTypeEditor.ListCombo, wtb_StandardTrasm, tip_StandardTrasm, True, 10)
			tb_buff(10) = New Buff(2, des_Pilot, rw_sat.pilot, GenericTypeEditor.ListCombo, wtb_Pilot, tip_Pilot, True, 11)
			tb_buff(11) = New Buff(2, des_RollOff, rw_sat.rolloff, GenericTypeEditor.ListCombo, wtb_RollOff, tip_RollOff, True, 12)
			tb_buff(12) = New Buff(2, des_lnb_power, rw_sat.lnb_power, GenericTypeEditor.scale, Nothing, tip_lnb_power, True, 13)
			tb_buff(13) = New Buff(2, des_lnb_type, rw_sat.lnb_type, GenericTypeEditor.ListCombo, wtb_LNB, tip_lnb_type, True, 14)
			tb_buff(14) = New Buff(2, des_toneburst, rw_sat.toneburst, GenericTypeEditor.Flag, Nothing, tip_toneburst, True, 15)
			tb_buff(15) = New Buff(2, des_k22, rw_sat.k22, GenericTypeEditor.Flag, Nothing, tip_toneburst, True, 16)
			tb_buff(16) = New Buff(2, des_v12, rw_sat.v12, GenericTypeEditor.Flag, Nothing, tip_v12, True, 17)
			tb_buff(17) = New Buff(2, des_lnb_low, rw_sat.lnb_low, GenericTypeEditor.IntegerText, Nothing, tip_lnb_low, True, 18)
			tb_buff(18) = New Buff(2, des_lnb_high, rw_sat.lnb_high, GenericTypeEditor.IntegerText, Nothing, tip_lnb_high, True, 19)
			tb_buff(19) = New Buff(2, des_TID, rw_sat.TID, GenericTypeEditor.NumericText, Nothing, tip_TID, True, 20)
			tb_buff(20) = New Buff(2, des_NID, rw_sat.NID, GenericTypeEditor.NumericText, Nothing, tip_NID, True, 21)
			tb_buff(21) = New Buff(2, des_input_stream_id, rw_sat.input_stream_id, GenericTypeEditor.IntegerText, Nothing, tip_input_stream_id, True, 22)
			tb_buff(22) = New Buff(2, des_pls_code, rw_sat.pls_code, GenericTypeEditor.NumericText, Nothing, tip_pls_code, True, 23)
			tb_buff(23) = New Buff(2, des_pls_mode, rw_sat.pls_mode, GenericTypeEditor.IntegerText, Nothing, tip_pls_mode, True, 24)

		End If

		' The info label is emptied and made visible each time the TP grid is loaded.
		lblInfo.Text = ""
		lblInfo.Visible = True
		' Rows whose Abiltato is False are disabled before the buffer is bound, so name, position
		' and direction can't be edited here while parameter rows can.
		ObjectListView1.DisableObjects((From tb1 In tb_buff Where tb1.Abiltato = False))
		Me.ObjectListView1.SetObjects(tb_buff)							'associa il buffer alla gride
		ObjectListView1.Refresh()

	End Sub

	''' <summary>
	''' Carica la gragliglia delle proprita' del Satellite o terrestre
	''' </summary>
	''' <param name="rw_sat">Linea sul DB del satellite</param>
	Sub CaricaSatPropertyGrid(ByVal rw_sat As ListaSatelliti, ByVal tpo As Integer)
		Dim wposSat As Short
		Dim wDirectionSat As String

		' The direction and magnitude are worked out before the branch, even though type 6 does
		' not use them.
		wDirectionSat = If(rw_sat.position < 0, "W", "E")
		wposSat = Math.Abs(rw_sat.position)

		' Type 6 shows only the disabled terrestrial name. Any other type, including 4 from the
		' add-satellite button, gives three enabled rows so name, position and direction can be
		' typed in; position uses PositionText here, not the IntegerText of the TP grid.
		If tpo = 6 Then
			ReDim tb_buff(0)
			tb_buff(0) = New Buff(1, des_Terrestre, rw_sat.satname, GenericTypeEditor.FreeText, Nothing, tip_Terrestre, False, 1)
		Else
			ReDim tb_buff(2)
			tb_buff(0) = New Buff(1, des_Satellite, rw_sat.satname, GenericTypeEditor.FreeText, Nothing, tip_Satellite, True, 1)
			tb_buff(1) = New Buff(1, des_Posizioneorbitale, wposSat, GenericTypeEditor.PositionText, Nothing, tip_Posizioneorbitale, True, 2)
			tb_buff(2) = New Buff(1, des_Orientamento, wDirectionSat, GenericTypeEditor.ListCombo, wtb_PuntiCardinali, tip_Orientamento, True, 3)
		End If

		Me.ObjectListView1.DisableObjects((From tb1 In tb_buff Where tb1.Abiltato = False))
		Me.ObjectListView1.SetObjects(tb_buff)                            'associa il buffer alla gride
		Me.ObjectListView1.Refresh()

	End Sub

	
#Region "Treeview"
	''' <summary>
	''' Carica la lista dei canali sulla trewview
	''' </summary>
	Sub CaricaRoot()
		'carica i nodi principali
		'NB: bisogna avere i satelliti con la stessa posizione orbitale nello stesso nodo root
		Dim uniqueSats = From r In tb_ListaSatelliti Where (r.position <> 9999) _
			Group By r.position, r.SatName Into numObjects = Count()

		' Each (position, SatName) group, with position 9999 left out, becomes one root row whose
		' numObjects is the number of satellite entries in that group. The empty placeholder
		' fields give roots the same members as transponder rows, so the late-bound getters and
		' tree columns can read either kind.
		Dim tblist = From r In uniqueSats Distinct Select numObjects = r.numObjects, typenode = "root", olvRoot = r.SatName, SatName = r.SatName, flags = 0, position = r.position, frequency = 0, symbol_rate = "", polarization = "", fec_inner = "", inversion = "", modulation = "", System = "", pilot = "", BandWidth = "", CodeRateHP = "", CodeRateLP = "", TrasmissionMode = "", GuardInterval = "", HierarchyInformation = "", MODD = 0, TpFTAflag = ""

		Me.TreeListView1.SetObjects(tblist)
		TreeListView1.ShowImagesOnSubItems = True
		' These getters decide, for every row the tree shows, whether it can expand, what its
		' children are and which icon it gets.
		TreeListView1.CanExpandGetter = AddressOf canExpanderDelegate
		TreeListView1.ChildrenGetter = AddressOf Childrendelegate
		trwSatName.ImageGetter = AddressOf trwSatNameDelegate

	End Sub

	''' <summary>
	''' Icon index by row kind: root at position 8888 gives 4, other roots 2, transponders 3, TV
	''' channels 0, radio channels 1; anything else falls through to 0.
	''' </summary>
	Private Function trwSatNameDelegate(ByVal rowObject As Object) As Object
		If Not IsDBNull(rowObject.typenode) Then
			If rowObject.typenode = "root" Then
				If rowObject.position = 8888 Then
					Return 4
				Else
					Return 2
				End If
			ElseIf rowObject.typenode = "tp" Then
				Return 3
			ElseIf rowObject.typenode = "ch" Then
				If rowObject.tv = True Then
					Return 0
				ElseIf rowObject.radio = True Then
					Return 1
				End If
			End If
		End If
		Return 0
	End Function

	''' <summary>
	''' Verifica la presenza di figli
	''' </summary>
	Function canExpanderDelegate(ByVal rowObject As Object) As Object
		' Roots and transponders carry their group count and channel rows carry 0, so only
		' channels are leaves.
		Return rowObject.numobjects > 0
	End Function

	Function Childrendelegate(ByVal rowObject As Object) As Object

		' For a root, wSatName is set from the row and read by the query's filter; a root named
		' TERRESTRE also pulls in entries at position TypeTP_Ter. Grouping by position, frequency,
		' FEC, polarization and symbol rate collapses entries that differ only in other fields,
		' e.g. modulation, into one transponder row.
		If rowObject.typenode = "root" Then
			wSatName = rowObject.satname
			Dim uniqueSats = From r In tb_ListaSatelliti Where ((r.satname = wSatName) Or _
					(wSatName = "TERRESTRE" And r.position = TypeTP_Ter)) _
				Group By r.position, r.frequency, r.fec_inner, r.polarization, r.symbol_rate Into numObjects = Count()

			Dim tblist = From r In uniqueSats Select numObjects = r.numObjects, typenode = "tp", olvRoot = r.frequency.ToString, SatName = wSatName, flags = 0, position = r.position, frequency = r.frequency, symbol_rate = r.symbol_rate, polarization = r.polarization, fec_inner = r.fec_inner, inversion = "", modulation = "", System = "", pilot = "", BandWidth = "", CodeRateHP = "", CodeRateLP = "", TrasmissionMode = "", GuardInterval = "", HierarchyInformation = "", MODD = 0, TpFTAflag = ""
			Return tblist
		ElseIf rowObject.typenode = "tp" Then
			' Channels are matched on position, frequency, symbol rate, satellite name and
			' polarization, not on FEC; they get numObjects 0 and carry radio/TV for the icon
			' getter.
			Dim tblist = From r In tb_ListaCanaliGenerali Where r.satPos = rowObject.position And r.frequency = rowObject.frequency And r.SymRate = rowObject.symbol_rate And r.NomeSatellite = rowObject.SatName And r.polarization = rowObject.polarization Select olvRoot = r.NomeCanale, typenode = "ch", numObjects = 0, radio = r.radio, TV = r.TV, fec_inner = "", symbol_rate = "", polarization = ""
			Return tblist
		End If

		' Channel rows and any other kind have no children.
		Return Nothing
	End Function

#End Region

	''' <summary>
	''' Elimina un intero satellite
	''' </summary>
	Private Sub btEliminaSat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEliminaSat.Click													'Elimina SAT da lista canali e da lista satelliti
		' Only root rows act. Each removal matches both position and name, so another satellite
		' sharing that position keeps its channels, entries and favourites.
		For Each item In Me.TreeListView1.SelectedObjects
			If item.typenode = "root" Then
				wPosSat = item.position
				wSatName = item.satname
								
				tb_ListaCanaliGenerali.RemoveAll(Function(f) f.satPos = wPosSat And f.NomeSatellite = wSatName)
				tb_ListaSatelliti.RemoveAll(Function(f) f.position = wPosSat And f.SatName = wSatName)
				tb_ListaPreferiti.RemoveAll(Function(f) f.satPos = wPosSat And f.NomeSatellite = wSatName)
				Me.TreeListView1.ClearObjects()
				Me.ObjectListView1.ClearObjects()
			End If
		Next

		' The tree is rebuilt once after the loop, and the settings channel grid is reloaded to
		' match the trimmed lists.
		CaricaRoot()
		eSettings.CaricaGrigliaCanali()
	End Sub

	''' <summary>
	''' aggiunge un nuovo satellite
	''' </summary>
	Private Sub btAggiungiSat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAggiungiSat.Click
		Dim add_row1 = New ListaSatelliti
		add_row1.SatName = ""
		add_row1.position = 0
		add_row1.frequency = 0
		add_row1.symbol_rate = 0

		' Type 4 makes CaricaSatPropertyGrid show the three enabled rows for a new satellite.
		TipoOperazione = 4
		CaricaSatPropertyGrid(add_row1, TipoOperazione)
	End Sub

	''' <summary>
	''' aggiunge un nuovo tp
	''' </summary>
	Private Sub btAggiungiTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAggiungiTP.Click
		Dim tbsat_orig
		tbsat_orig = TreeListView1.SelectedObject
		' A transponder needs a satellite to belong to: nothing selected or a channel selected
		' ends the handler, while a root or transponder row supplies the name and position.
		If tbsat_orig Is Nothing OrElse tbsat_orig.typenode = "ch" Then Exit Sub
		wsatName_orig = tbsat_orig.SatName
		wposSat_orig = tbsat_orig.position

		Dim add_row1 = New ListaSatelliti

		add_row1.SatName = wsatName_orig
		add_row1.position = wposSat_orig
		add_row1.frequency = 0
		add_row1.symbol_rate = 0

		' Position 8888 selects type 3, the 'Terrestre' layout of CaricaTPPropertyGrid; any other
		' position gets the satellite layout through type 5.
		TipoOperazione = If(wposSat_orig = 8888, 3, 5)
		CaricaTPPropertyGrid(add_row1, TipoOperazione)
	End Sub


End Class
