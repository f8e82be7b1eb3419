' Loads and saves the receiver's satellite, transponder, channel and favourites databases as XML,
' and converts them to and from the program's generic lists. The Read*XML functions stream
' attributes into the module's w_tb_spark_* working lists, linking each transponder to the sat
' element before it and each prog to the fav before it. The Write*XML subs rebuild one file each
' from those lists. Spark_to_Generic and Generic_to_Spark convert between the working lists and
' the generic lists, and Adeguamento_Spark trims the generic lists to fixed limits. Position 8888
' and sat_type "T" mark terrestrial entries throughout.
Imports System.Globalization
Imports System.IO
Imports System.Xml

Module Modulo_Spark

    Public tb_spark_sat As list(Of spark_sat) = New list(Of spark_sat)()
    Public tb_spark_Tp As List(Of spark_Tp) = New List(Of spark_Tp)()
    Public tb_spark_Ch As List(Of spark_Ch) = New List(Of spark_Ch)()
    Public tb_spark_Fav As List(Of spark_Fav) = New List(Of spark_Fav)()

    ''' <summary>
    ''' Working tables. The Read functions only Add to them, so a caller clears them before a fresh
    ''' load to avoid duplicates. The Write subs serialise them, and the conversion functions fill
    ''' or read them.
    ''' </summary>
    Public w_tb_spark_sat As list(Of spark_sat) = New list(Of spark_sat)()
    Public w_tb_spark_Tp As List(Of spark_Tp) = New List(Of spark_Tp)()
    Public w_tb_spark_Ch As List(Of spark_Ch) = New List(Of spark_Ch)()
    Public w_tb_spark_Fav As List(Of spark_Fav) = New List(Of spark_Fav)()


    ''' <summary>
    ''' Header values for sat.xml. Generic_to_Spark sets them from the first three fields of its
    ''' settings string, or to 2, 0, 0. WriteSatXML writes them on the root element.
    ''' </summary>
    Dim w_tuner_num As Integer
    Dim w_longitude As Integer
    Dim w_latitude As Integer

	''' <summary>
	''' legge db satelliti
	''' </summary>
	Public Function ReadSatXML(wpath As String) As Boolean

        Dim namefile As String = String.Empty

        ' Reads node by node with XmlReader. Each sat element becomes one spark_Sat and each
        ' transponder element one spark_Tp, both appended to the working lists.
        Try

            Dim reader As StreamReader
            ' wsat_key holds the key of the last sat element read, so each following transponder
            ' is tagged with that satellite. This relies on transponders coming after their sat
            ' element.
            Dim wsat_key As Integer = 0

            ' A file that cannot be opened throws here and is handled by the outer Catch.
            reader = New StreamReader(wpath, System.Text.Encoding.GetEncoding("UTF-8"))
            Dim xml = XmlReader.Create(reader)

            While Not xml.EOF

                ' A read error on malformed XML closes both readers and returns False without the
                ' message box that the outer Catch shows.
                Try
                    xml.Read()
                Catch
                    xml.Close()
                    reader.Close()
                    Return False
                End Try

                Dim tbCatch As New spark_Tp()

                ' An end tag has the same Name as its start tag, so skipping it stops each sat or
                ' transponder from being added a second time.
                If xml.NodeType = XmlNodeType.EndElement Then Continue While

                If xml.Name = "satellites" Then
                    Dim progdb_version As String = xml.GetAttribute("progdb_version")

                    Dim tuner_num As Integer = xml.GetAttribute("tuner_num")
                    Dim longitude As Integer = xml.GetAttribute("longitude")
                    Dim latitude As Integer = xml.GetAttribute("latitude")

                End If

                If xml.Name = "sat" Then
                    Dim tbSAT As New spark_Sat
                    ' Style 7 is NumberStyles.Integer, which allows surrounding white space and a
                    ' leading sign. A missing or non-numeric attribute makes TryParse store 0 in
                    ' the field.
                    Int32.TryParse(xml.GetAttribute("sat_key"), 7, CultureInfo.InvariantCulture, tbSAT.sat_key)
                    ' String attributes are copied as they are. GetAttribute gives Nothing when
                    ' the attribute is absent.
                    tbSAT.name = xml.GetAttribute("name")
                    wsat_key = tbSAT.sat_key
                    Int32.TryParse(xml.GetAttribute("longitude"), 7, CultureInfo.InvariantCulture, tbSAT.longitude)
                    tbSAT.sat_type = xml.GetAttribute("sat_type")
                    Int32.TryParse(xml.GetAttribute("tuner_type_idex"), 7, CultureInfo.InvariantCulture, tbSAT.tuner_type_idex)
                    tbSAT.lnb = xml.GetAttribute("lnb")
                    tbSAT.k22 = xml.GetAttribute("k22")
                    tbSAT.v12 = xml.GetAttribute("v12")
                    tbSAT.diseqc1_0 = xml.GetAttribute("diseqc1.0")
                    tbSAT.diseqc1_1 = xml.GetAttribute("diseqc1.1")
                    tbSAT.power = xml.GetAttribute("power")
                    tbSAT.motor = xml.GetAttribute("motor")
                    Int32.TryParse(xml.GetAttribute("UserFreq"), 7, CultureInfo.InvariantCulture, tbSAT.UserFreq)
                    Int32.TryParse(xml.GetAttribute("unicable_channel"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_channel)
                    Int32.TryParse(xml.GetAttribute("unicable_freq"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_freq)
                    Int32.TryParse(xml.GetAttribute("unicable_sat"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_sat)

                    ' The _2 attributes repeat the same settings for a second set.
                    ' Generic_to_Spark fills them from fields 15-25 of its settings string.
                    tbSAT.lnb_2 = xml.GetAttribute("lnb_2")
                    tbSAT.k22_2 = xml.GetAttribute("k22_2")
                    tbSAT.v12_2 = xml.GetAttribute("v12_2")
                    tbSAT.diseqc1_0_2 = xml.GetAttribute("diseqc1.0_2")
                    tbSAT.diseqc1_1_2 = xml.GetAttribute("diseqc1.1_2")
                    tbSAT.power_2 = xml.GetAttribute("power_2")
                    tbSAT.motor_2 = xml.GetAttribute("motor_2")
                    Int32.TryParse(xml.GetAttribute("UserFreq_2"), 7, CultureInfo.InvariantCulture, tbSAT.UserFreq_2)
                    Int32.TryParse(xml.GetAttribute("unicable_channel_2"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_channel_2)
                    Int32.TryParse(xml.GetAttribute("unicable_freq_2"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_freq_2)
                    Int32.TryParse(xml.GetAttribute("unicable_sat_2"), 7, CultureInfo.InvariantCulture, tbSAT.unicable_sat_2)

                    w_tb_spark_sat.Add(tbSAT)

                End If

                ' A transponder takes sat_key from wsat_key, not from its own attribute.
                If xml.Name = "transponder" Then

                    Dim tbTP As New spark_Tp

                    Int32.TryParse(xml.GetAttribute("tp_key"), 7, CultureInfo.InvariantCulture, tbTP.tp_key)
                    tbTP.sat_key = wsat_key
                    Int32.TryParse(xml.GetAttribute("transport_stream_id"), 7, CultureInfo.InvariantCulture, tbTP.transport_stream_id)
                    Int32.TryParse(xml.GetAttribute("original_network_id"), 7, CultureInfo.InvariantCulture, tbTP.original_network_id)
                    Int32.TryParse(xml.GetAttribute("frequency"), 7, CultureInfo.InvariantCulture, tbTP.frequency)
                    Int32.TryParse(xml.GetAttribute("symbol_rate"), 7, CultureInfo.InvariantCulture, tbTP.symbol_rate)
                    tbTP.fec = xml.GetAttribute("fec")
                    tbTP.modulation_mode = xml.GetAttribute("modulation_mode")
                    tbTP.polarization = xml.GetAttribute("polarization")
                    tbTP.band = xml.GetAttribute("band")
                    Int32.TryParse(xml.GetAttribute("channel_no"), 7, CultureInfo.InvariantCulture, tbTP.channel_no)

                    w_tb_spark_Tp.Add(tbTP)

                End If


            End While

            ' Reaching EOF without a read error returns True, even if the file held no sat
            ' elements.
            reader.Close()
            reader.Dispose()

            xml.Close()
            xml = Nothing

            Return True

        Catch e As Exception

            ' Failures on a path containing "sat_t" with error number 53 count as success. Any
            ' other failure shows msg034 with the path and error text and returns False.
            If InStr(wpath, "sat_t", CompareMethod.Binary) > 0 And Err.Number = 53 Then
                Return True
            End If

            Dim frmMsg As New frmMessageBox("Display", messageIcon.Critical, msg034 + vbLf + "file : " + wpath + " - " + Err.Description)
            frmMsg.ShowDialog()
            Return False
        End Try
    End Function

	''' <summary>
	''' legge db programmi
	''' </summary>
	Public Function ReadProgXML(wpath As String, service_type As Integer) As Boolean

        Dim namefile As String = String.Empty

        ' Uses the same streaming pattern as ReadSatXML, but every prog element becomes one
        ' w_tb_spark_Ch entry. service_type comes from the caller because the file does not carry
        ' it; the writers use 0 for TV and 1 for radio.
        Try

            Dim reader As StreamReader

            reader = New StreamReader(wpath, System.Text.Encoding.GetEncoding("UTF-8"))
            Dim xml = XmlReader.Create(reader)

            While Not xml.EOF

                Try
                    xml.Read()
                Catch
                    xml.Close()
                    reader.Close()
                    Return False
                End Try

                Dim tbCatch As New spark_Tp()

                If xml.Name = "programs" Then
                    Dim progdb_version As String = xml.GetAttribute("progdb_version")
                End If

                ' The prog elements written by the Write*ProgXML subs have no children and are
                ' saved as empty elements. XmlReader reports each of them once, with no
                ' EndElement.
                If xml.Name = "prog" Then

                    Dim TbCh As New Spark_Ch

                    ' sat_key and tp_key link the channel to its transponder and satellite
                    ' records; Spark_to_Generic joins on them.
                    Int32.TryParse(xml.GetAttribute("sat_key"), 7, CultureInfo.InvariantCulture, TbCh.sat_key)
                    Int32.TryParse(xml.GetAttribute("tp_key"), 7, CultureInfo.InvariantCulture, TbCh.tp_key)
                    Int32.TryParse(xml.GetAttribute("service_key"), 7, CultureInfo.InvariantCulture, TbCh.service_key)
                    Int32.TryParse(xml.GetAttribute("tuner_type_idex"), 7, CultureInfo.InvariantCulture, TbCh.tuner_type_idex)
                    TbCh.sat_type = xml.GetAttribute("sat_type")
                    Int32.TryParse(xml.GetAttribute("service_id"), 7, CultureInfo.InvariantCulture, TbCh.service_id)
                    Int32.TryParse(xml.GetAttribute("pmt_pid"), 7, CultureInfo.InvariantCulture, TbCh.pmt_pid)
                    Int32.TryParse(xml.GetAttribute("video_pid"), 7, CultureInfo.InvariantCulture, TbCh.video_pid)
                    Int32.TryParse(xml.GetAttribute("audio_pid"), 7, CultureInfo.InvariantCulture, TbCh.audio_pid)
                    Int32.TryParse(xml.GetAttribute("pcr_pid"), 7, CultureInfo.InvariantCulture, TbCh.pcr_pid)
                    Int32.TryParse(xml.GetAttribute("block"), 7, CultureInfo.InvariantCulture, TbCh.block)
                    Int32.TryParse(xml.GetAttribute("bskip"), 7, CultureInfo.InvariantCulture, TbCh.bskip)
                    TbCh.audio_lang = xml.GetAttribute("audio_lang")
                    TbCh.audio_type = xml.GetAttribute("audio_type")
                    TbCh.video_type = xml.GetAttribute("video_type")
                    TbCh.provider = xml.GetAttribute("provider")
                    TbCh.encrypt = xml.GetAttribute("encrypt")
                    TbCh.hd = xml.GetAttribute("hd")
                    TbCh.name = xml.GetAttribute("name")
                    TbCh.service_type = service_type

                    ' VB's = treats Nothing and "" alike, so a missing or empty encrypt becomes
                    ' the text NULL. Spark_to_Generic reads NULL as not encrypted.
                    If TbCh.encrypt = "" Then TbCh.encrypt = "NULL"

                    w_tb_spark_Ch.Add(TbCh)

                End If


            End While

            reader.Close()
            reader.Dispose()

            xml.Close()
            xml = Nothing

            Return True

        Catch e As Exception
            Dim frmMsg As New frmMessageBox("Display", messageIcon.Critical, msg034 + vbLf + "file : " + wpath + " - " + Err.Description)
            frmMsg.ShowDialog()
            Return False
        End Try
    End Function

	''' <summary>
	''' legge db preferiti
	''' </summary>
	Public Function ReadFavXML(wpath As String, service_type As Integer) As Boolean
		Dim namefile As String = String.Empty
		' re_block and xName keep the block flag and name of the last fav element. They are copied
		' into every prog row that follows, up to the next fav.
		Dim re_block As Byte = 0
		Dim bname As String = ""
		Dim xName As String = ""


		Try
			' A missing favourites file is not an error: the function returns True with nothing
			' added.
			If Not IO.File.Exists(wpath) Then Return True

			Dim reader As StreamReader
			Dim npren As Integer = 0

			reader = New StreamReader(wpath, System.Text.Encoding.GetEncoding("UTF-8"))
			Dim xml = XmlReader.Create(reader)

			While Not xml.EOF

				Try
					xml.Read()
				Catch
					xml.Close()
					reader.Close()
					Return False
				End Try

				' A closing fav tag has the Name fav and would otherwise add a second header row.
				If xml.NodeType = XmlNodeType.EndElement Then Continue While

				If xml.Name = "favourites" Then
					Dim progdb_version As String = xml.GetAttribute("progdb_version")
				Else

					' A new record is built for every node, but only fav and prog nodes add it to
					' the list.
					Dim TbFav As New Spark_Fav

					' A fav element becomes a bouquet header row. Its service_key is not set here,
					' and the writers and converters treat service_key 0 as a header.
					If xml.Name = "fav" Then

						Int32.TryParse(xml.GetAttribute("block"), 7, CultureInfo.InvariantCulture, re_block)
						xName = xml.GetAttribute("name")

						TbFav.name = xName
						TbFav.block = re_block
						TbFav.service_type = service_type
						w_tb_spark_Fav.Add(TbFav)

					End If

					If xml.Name = "prog" Then

						' mark_name separates a marker line from a channel. If it is missing or
						' empty, the row is a channel keyed by service_key. Otherwise the row gets
						' service_key -1 and the marker text as its name.
						bname = xml.GetAttribute("mark_name")
						If bname = Nothing Then
							Int32.TryParse(xml.GetAttribute("service_key"), 7, CultureInfo.InvariantCulture, TbFav.service_key)
							' A channel row carries the enclosing fav's name, which
							' Spark_to_Generic uses as BouquetName.
							TbFav.name = xName
							TbFav.block = re_block
							TbFav.service_type = service_type
							w_tb_spark_Fav.Add(TbFav)
						Else
							TbFav.service_key = -1
							TbFav.name = bname
							TbFav.block = re_block
							TbFav.service_type = service_type
							w_tb_spark_Fav.Add(TbFav)
						End If

					End If

				End If

			End While

			reader.Close()
			reader.Dispose()

			xml.Close()
			xml = Nothing

			Return True

		Catch e As Exception
			Dim frmMsg As New frmMessageBox("Display", messageIcon.Critical, msg034 + vbLf + "file : " + wpath + " - " + Err.Description)
			frmMsg.ShowDialog()
			Return False
		End Try
	End Function

	''' <summary>
	''' scrive database satelliti
	''' </summary>
	Public Sub WriteSatXML(strFolder As String, tipoSistema As Integer)

		' Builds sat.xml in memory with XmlDocument and saves it into strFolder, replacing any
		' existing file.
		Dim xmlDoc As New XmlDocument()
		Dim xSAT As XmlElement = Nothing
		Dim xTP As XmlElement = Nothing

		' sat_key_temp tracks the sat element currently open. Starting at -1 forces a new element
		' on the first row.
		Dim sat_key_temp As Integer = -1

		' The declaration names UTF-8 here. The other writers leave the encoding empty.
		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim sats As XmlElement = xmlDoc.CreateElement("satellites")
		xmlDoc.AppendChild(sats)

		' Model Spark gets progdb_version 1.0.0 and any other model gets 2.0.54. Every writer
		' makes the same choice.
		If tipoSistema = ESettings_form.enumSparkModel.Spark Then
			sats.SetAttribute("progdb_version", "1.0.0")
		Else
			sats.SetAttribute("progdb_version", "2.0.54")
		End If

		sats.SetAttribute("tuner_num", w_tuner_num)
		sats.SetAttribute("longitude", w_longitude)
		sats.SetAttribute("latitude", w_latitude)

		' Left-joins each satellite with its transponders by sat_key and sorts by satellite key,
		' then transponder key. This keeps all rows of one satellite together, which the element
		' grouping below depends on.
		Dim Query = From tb1 In w_tb_spark_sat
				Group Join tb2 In w_tb_spark_Tp On tb1.sat_key Equals tb2.sat_key Into tbList = Group
				Distinct
				From tb3 In tbList.DefaultIfEmpty
				Select tb_SAT = tb1, tb_TP = tb3
				Order By tb_SAT.sat_key, tb_TP.tp_key

		For Each TabRow In Query

			' Satellites of type T are left to WriteSat_t_XML.
			If Not TabRow.tb_SAT.sat_type = "T" Then

				' A new sat element opens only when the key changes; later rows append
				' transponders to the xSAT kept from earlier. Example: rows (1,10), (1,11), (2,20)
				' give sat 1 with two transponders and sat 2 with one.
				If Not sat_key_temp = TabRow.tb_SAT.sat_key Then

					xSAT = xmlDoc.CreateElement("sat")

					sats.AppendChild(xSAT)

					xSAT.SetAttribute("sat_key", TabRow.tb_SAT.sat_key)
					xSAT.SetAttribute("name", TabRow.tb_SAT.name)
					xSAT.SetAttribute("longitude", TabRow.tb_SAT.longitude)
					xSAT.SetAttribute("sat_type", TabRow.tb_SAT.sat_type)
					xSAT.SetAttribute("tuner_type_idex", TabRow.tb_SAT.tuner_type_idex)
					xSAT.SetAttribute("lnb", TabRow.tb_SAT.lnb)
					xSAT.SetAttribute("k22", TabRow.tb_SAT.k22)
					xSAT.SetAttribute("v12", TabRow.tb_SAT.v12)
					xSAT.SetAttribute("diseqc1.0", TabRow.tb_SAT.diseqc1_0)
					xSAT.SetAttribute("diseqc1.1", TabRow.tb_SAT.diseqc1_1)
					xSAT.SetAttribute("power", TabRow.tb_SAT.power)
					xSAT.SetAttribute("motor", TabRow.tb_SAT.motor)
					xSAT.SetAttribute("UserFreq", TabRow.tb_SAT.UserFreq)
					xSAT.SetAttribute("unicable_channel", TabRow.tb_SAT.unicable_channel)
					xSAT.SetAttribute("unicable_freq", TabRow.tb_SAT.unicable_freq)
					xSAT.SetAttribute("unicable_sat", TabRow.tb_SAT.unicable_sat)

					sat_key_temp = TabRow.tb_SAT.sat_key

				End If

				xTP = xmlDoc.CreateElement("transponder")

				' Transponders are nested inside their sat element, which is the layout ReadSatXML
				' expects when it assigns wsat_key.
				xSAT.AppendChild(xTP)

				xTP.SetAttribute("tp_key", TabRow.tb_TP.tp_key)
				xTP.SetAttribute("sat_key", TabRow.tb_TP.sat_key)
				xTP.SetAttribute("transport_stream_id", TabRow.tb_TP.transport_stream_id)
				xTP.SetAttribute("original_network_id", TabRow.tb_TP.original_network_id)

				xTP.SetAttribute("frequency", TabRow.tb_TP.frequency)
				xTP.SetAttribute("symbol_rate", TabRow.tb_TP.symbol_rate)
				xTP.SetAttribute("modulation_mode", TabRow.tb_TP.modulation_mode)
				xTP.SetAttribute("fec", TabRow.tb_TP.fec)
				xTP.SetAttribute("polarization", TabRow.tb_TP.polarization)
				' auto_disqc is always written as 0; spark_Tp has no field for it.
				xTP.SetAttribute("auto_disqc", 0)

			End If

		Next

		' The comment node goes before the root element, so it follows the XML declaration.
		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "sat.xml"))

	End Sub

	''' <summary>
	''' scrive database satelliti T
	''' </summary>
	Public Sub WriteSat_t_XML(strFolder As String, tipoSistema As Integer)

		' Mirrors WriteSatXML for rows whose sat_type is T, saving sat_t.xml. It writes fewer
		' satellite attributes and, per transponder, frequency, band and channel_no instead of
		' satellite tuning values.
		Dim xmlDoc As New XmlDocument()
		Dim xSAT As XmlElement = Nothing
		Dim xTP As XmlElement = Nothing

		Dim sat_key_temp As Integer = -1

		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "", String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim sats As XmlElement = xmlDoc.CreateElement("satellites")
		xmlDoc.AppendChild(sats)

		If tipoSistema = ESettings_form.enumSparkModel.Spark Then
			sats.SetAttribute("progdb_version", "1.0.0")
		Else
			sats.SetAttribute("progdb_version", "2.0.54")
		End If

		' tuner_num is fixed at 1 here instead of coming from w_tuner_num.
		sats.SetAttribute("tuner_num", "1")


		Dim Query = From tb1 In w_tb_spark_sat
				Group Join tb2 In w_tb_spark_Tp On tb1.sat_key Equals tb2.sat_key Into tbList = Group
				Distinct
				From tb3 In tbList.DefaultIfEmpty
				Select tb_SAT = tb1, tb_TP = tb3
				Order By tb_SAT.sat_key, tb_TP.tp_key

		For Each TabRow In Query

			If TabRow.tb_SAT.sat_type = "T" Then

				If Not sat_key_temp = TabRow.tb_SAT.sat_key Then

					xSAT = xmlDoc.CreateElement("sat")

					sats.AppendChild(xSAT)

					xSAT.SetAttribute("sat_key", TabRow.tb_SAT.sat_key)
					xSAT.SetAttribute("name", TabRow.tb_SAT.name)
					xSAT.SetAttribute("sat_type", TabRow.tb_SAT.sat_type)
					xSAT.SetAttribute("tuner_type_idex", TabRow.tb_SAT.tuner_type_idex)

					sat_key_temp = TabRow.tb_SAT.sat_key

				End If

				xTP = xmlDoc.CreateElement("transponder")

				xSAT.AppendChild(xTP)

				xTP.SetAttribute("tp_key", TabRow.tb_TP.tp_key)
				xTP.SetAttribute("sat_key", TabRow.tb_TP.sat_key)

				xTP.SetAttribute("frequency", TabRow.tb_TP.frequency)
				xTP.SetAttribute("band", TabRow.tb_TP.band)
				xTP.SetAttribute("channel_no", TabRow.tb_TP.channel_no)

				xTP.SetAttribute("auto_disqc", 0)

			End If

		Next

		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "sat_t.xml"))

	End Sub

	''' <summary>
	''' scrive database programma TV
	''' </summary>
	Public Sub WriteTVProgXML(strFolder As String, tipoSistema As Integer)


		' Writes one prog element per w_tb_spark_Ch entry with service_type 0, in list order and
		' without grouping.
		Dim xmlDoc As New XmlDocument()
		Dim xSAT As XmlElement = Nothing

		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "", String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim progs As XmlElement = xmlDoc.CreateElement("programs")
		xmlDoc.AppendChild(progs)

		If tipoSistema = ESettings_form.enumSparkModel.Spark Then
			progs.SetAttribute("progdb_version", "1.0.0")
		Else
			progs.SetAttribute("progdb_version", "2.0.54")
		End If


		For Each tbTV As Spark_Ch In w_tb_spark_Ch

			If tbTV.service_type = 0 Then

				xSAT = xmlDoc.CreateElement("prog")

				progs.AppendChild(xSAT)

				xSAT.SetAttribute("sat_key", tbTV.sat_key)
				xSAT.SetAttribute("tp_key", tbTV.tp_key)
				xSAT.SetAttribute("service_key", tbTV.service_key)
				xSAT.SetAttribute("tuner_type_idex", tbTV.tuner_type_idex)
				xSAT.SetAttribute("sat_type", tbTV.sat_type)
				xSAT.SetAttribute("service_id", tbTV.service_id)
				' A PID of 0 is written as 8191. Generic_to_Spark stores -1 PIDs as 0, so those
				' also end up as 8191.
				xSAT.SetAttribute("pmt_pid", If(tbTV.pmt_pid = 0, 8191, tbTV.pmt_pid))
				xSAT.SetAttribute("video_pid", If(tbTV.video_pid = 0, 8191, tbTV.video_pid))
				xSAT.SetAttribute("audio_pid", If(tbTV.audio_pid = 0, 8191, tbTV.audio_pid))
				xSAT.SetAttribute("pcr_pid", If(tbTV.pcr_pid = 0, 8191, tbTV.pcr_pid))
				xSAT.SetAttribute("block", tbTV.block)
				xSAT.SetAttribute("bskip", tbTV.bskip)
				xSAT.SetAttribute("audio_lang", tbTV.audio_lang)
				xSAT.SetAttribute("audio_type", tbTV.audio_type)
				xSAT.SetAttribute("video_type", tbTV.video_type)
				xSAT.SetAttribute("provider", tbTV.provider)
				' An empty encrypt is written as NULL, matching the substitution in ReadProgXML.
				xSAT.SetAttribute("encrypt", IIf(tbTV.encrypt = "", "NULL", tbTV.encrypt))
				xSAT.SetAttribute("hd", tbTV.hd)
				xSAT.SetAttribute("name", tbTV.name)

			End If

		Next

		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "tv_prog.xml"))


	End Sub

	''' <summary>
	''' scrive database programma Radio
	''' </summary>
	Public Sub WriteRadioProgXML(strFolder As String, tipo As Integer)

		' Same as WriteTVProgXML, for service_type 1 entries, saved as radio_prog.xml.
		Dim xmlDoc As New XmlDocument()
		Dim xSAT As XmlElement = Nothing

		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "", String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim progs As XmlElement = xmlDoc.CreateElement("programs")
		xmlDoc.AppendChild(progs)

		If tipo = ESettings_form.enumSparkModel.Spark Then
			progs.SetAttribute("progdb_version", "1.0.0")
		Else
			progs.SetAttribute("progdb_version", "2.0.54")
		End If


		For Each tbRadio As Spark_Ch In w_tb_spark_Ch

			If tbRadio.service_type = 1 Then

				xSAT = xmlDoc.CreateElement("prog")

				progs.AppendChild(xSAT)

				xSAT.SetAttribute("sat_key", tbRadio.sat_key)
				xSAT.SetAttribute("tp_key", tbRadio.tp_key)
				xSAT.SetAttribute("service_key", tbRadio.service_key)
				xSAT.SetAttribute("tuner_type_idex", tbRadio.tuner_type_idex)
				xSAT.SetAttribute("sat_type", tbRadio.sat_type)
				xSAT.SetAttribute("service_id", tbRadio.service_id)
				xSAT.SetAttribute("pmt_pid", If(tbRadio.pmt_pid = 0, 8191, tbRadio.pmt_pid))
				xSAT.SetAttribute("video_pid", If(tbRadio.video_pid = 0, 8191, tbRadio.video_pid))
				xSAT.SetAttribute("audio_pid", If(tbRadio.audio_pid = 0, 8191, tbRadio.audio_pid))
				xSAT.SetAttribute("pcr_pid", If(tbRadio.pcr_pid = 0, 8191, tbRadio.pcr_pid))
				' block, bskip and hd are reduced to 0 or 1 here, with any non-zero value becoming
				' 1. The TV writer copies these values unchanged.
				xSAT.SetAttribute("block", IIf(tbRadio.block <> 0, 1, 0))
				xSAT.SetAttribute("bskip", IIf(tbRadio.bskip <> 0, 1, 0))
				xSAT.SetAttribute("audio_lang", tbRadio.audio_lang)
				xSAT.SetAttribute("audio_type", tbRadio.audio_type)
				xSAT.SetAttribute("video_type", tbRadio.video_type)
				xSAT.SetAttribute("provider", tbRadio.provider)
				xSAT.SetAttribute("encrypt", IIf(tbRadio.encrypt = "", "NULL", tbRadio.encrypt))
				xSAT.SetAttribute("hd", IIf(tbRadio.hd <> 0, 1, 0))
				xSAT.SetAttribute("name", tbRadio.name)

			End If

		Next

		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "radio_prog.xml"))

	End Sub

	''' <summary>
	''' scrive preferiti TV
	''' </summary>
	Public Sub WriteTVFavXML(strFolder As String, tipoSistema As Integer)


		' Rebuilds tv_fav.xml from the service_type 0 rows of w_tb_spark_Fav, relying on list
		' order. A header row opens a fav element and the rows after it become its prog children.
		Dim xmlDoc As New XmlDocument()
		Dim xFAV As XmlElement = Nothing
		Dim xProg As XmlElement = Nothing

		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "",
																		   String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim favourites As XmlElement = xmlDoc.CreateElement("favourites")
		xmlDoc.AppendChild(favourites)

		If tipoSistema = ESettings_form.enumSparkModel.Spark Then
			favourites.SetAttribute("progdb_version", "1.0.0")
		Else
			favourites.SetAttribute("progdb_version", "2.0.54")
		End If


		For Each tbFAV As Spark_Fav In w_tb_spark_Fav

			If tbFAV.service_type = 0 Then

				' service_key 0 is a header, -1 is a marker, and any other value is a channel key,
				' the same convention Generic_to_Spark fills.
				If tbFAV.service_key = 0 Then

					xFAV = xmlDoc.CreateElement("fav")

					xFAV.SetAttribute("name", tbFAV.name)

					' block is written as 0 whatever the row holds.
					xFAV.SetAttribute("block", 0)

					favourites.AppendChild(xFAV)

				ElseIf tbFAV.service_key = -1 Then

					' Rows attach to the fav element of the last header row, so the rows of each
					' type must begin with a header.
					xProg = xmlDoc.CreateElement("prog")

					xFAV.AppendChild(xProg)

					xProg.SetAttribute("mark_name", tbFAV.name)

				Else

					xProg = xmlDoc.CreateElement("prog")

					xFAV.AppendChild(xProg)

					xProg.SetAttribute("service_key", tbFAV.service_key)

				End If

			End If

		Next

		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "tv_fav.xml"))


	End Sub

	''' <summary>
	''' scrive preferiti Radio
	''' </summary>
	Public Sub WriteRadioFavXML(strFolder As String, tipoSistema As Integer)

		' Same as WriteTVFavXML, for service_type 1 rows, saved as radio_fav.xml.
		Dim xmlDoc As New XmlDocument()
		Dim xFAV As XmlElement = Nothing
		Dim xProg As XmlElement = Nothing

		Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "",
																		   String.Empty)
		xmlDoc.AppendChild(xmlDeclaration)

		Dim favourites As XmlElement = xmlDoc.CreateElement("favourites")
		xmlDoc.AppendChild(favourites)

		If tipoSistema = ESettings_form.enumSparkModel.Spark Then
			favourites.SetAttribute("progdb_version", "1.0.0")
		Else
			favourites.SetAttribute("progdb_version", "2.0.54")
		End If


		For Each tbFAV As Spark_Fav In w_tb_spark_Fav

			If tbFAV.service_type = 1 Then

				If tbFAV.service_key = 0 Then

					xFAV = xmlDoc.CreateElement("fav")

					xFAV.SetAttribute("name", tbFAV.name)

					xFAV.SetAttribute("block", 0)

					favourites.AppendChild(xFAV)

				ElseIf tbFAV.service_key = -1 Then

					xProg = xmlDoc.CreateElement("prog")

					xFAV.AppendChild(xProg)

					xProg.SetAttribute("mark_name", tbFAV.name)

				Else

					xProg = xmlDoc.CreateElement("prog")

					xFAV.AppendChild(xProg)

					xProg.SetAttribute("service_key", tbFAV.service_key)

				End If

			End If

		Next

		Dim strComment As XmlComment = xmlDoc.CreateComment("generated with eSettings+   by IxvoVo")
		Dim root As XmlElement = xmlDoc.DocumentElement
		xmlDoc.InsertBefore(strComment, root)

		xmlDoc.Save(IO.Path.Combine(strFolder, "radio_fav.xml"))


	End Sub


	Public Function Spark_to_Generic() As Boolean


		' Each generic list is cleared before it is filled, so the result reflects only the
		' current working lists.
		w_tb_ListaSatelliti.Clear()

		' Joins each transponder to its satellite, so every transponder becomes one ListaSatelliti
		' row carrying its satellite's data. Rows are sorted by satellite key, then transponder
		' key.
		Dim QueryNID = From tb1 In w_tb_spark_Tp
					Group Join tb2 In w_tb_spark_sat On tb1.sat_key Equals tb2.sat_key Into tbList = Group
					Distinct
					From tb3 In tbList.DefaultIfEmpty
					Select tb_SAT = tb3, tb_TP = tb1
					Order By tb_SAT.sat_key, tb_TP.tp_key

		' xdxd numbers the satellite rows from 0. It keeps counting in the channel loop, where ids
		' come from service_key instead.
		Dim xdxd = 0

		For Each xTAB In QueryNID

			Dim xSatellite As New ListaSatelliti()


			With xSatellite
				.id = xdxd
				.SatName = xTAB.tb_SAT.name
				.flags = 0
				.position = xTAB.tb_SAT.longitude
				' Longitude 0 with type T is the terrestrial case: position becomes 8888 with a
				' fixed 5150 LNB. Longitude 0 without T keeps position 0 and sets no LNB values.
				' Any other longitude decodes the lnb text through lnb_spark_to_generic.
				If .position = 0 Then
					If xTAB.tb_SAT.sat_type = "T" Then
						.position = 8888
						.lnb_high = 5150
						.lnb_low = 5150
						.lnb_type = "Standard"
					End If
				Else
					lnb_spark_to_generic(xTAB.tb_SAT.lnb, .lnb_type, .lnb_low, .lnb_high)
				End If
				.lnb_power = 0
				' Only the exact text ON sets v12 or k22.
				.v12 = If(xTAB.tb_SAT.v12 = "ON", True, False)
				.k22 = If(xTAB.tb_SAT.k22 = "ON", True, False)
				.toneburst = False
				.NID = xTAB.tb_TP.original_network_id
				.TID = xTAB.tb_TP.transport_stream_id
				' Terrestrial rows keep the raw frequency and take fixed descriptions from the
				' wtb_ tables. First throws if a table lacks the requested key.
				If .position = 8888 Then
					.frequency = xTAB.tb_TP.frequency
					.BandWidth = xTAB.tb_TP.band
					.CodeRateHP = (From f In wtb_CodeRateHP Where f.key = 5).First.Descrizione
					.CodeRateLP = (From f In wtb_CodeRateLP Where f.key = 5).First.Descrizione
					.TrasmissionMode = (From f In wtb_TrasmissionMode Where f.key = 2).First.Descrizione
					.GuardInterval = (From f In wtb_GuardInterval Where f.key = 4).First.Descrizione
					.HierarchyInformation = (From f In wtb_HierarchyInfo Where f.key = 4).First.Descrizione
					.MODD = 2
					.TpFTAflag = (From f In wtb_TpFTAFlag Where f.key = 0).First.Descrizione
					.symbol_rate = 0
					' wtb_Spark_TIDNID is keyed by frequency and its description holds "NID,TID";
					' an unknown frequency gives 0,0. Example: a description "8,12" gives NID 8
					' and TID 12.
					Dim wtb_tab = (From tb1 In wtb_Spark_TIDNID Where tb1.key = xTAB.tb_TP.frequency).FirstOrDefault
					Dim str() As String = Split(If(wtb_tab Is Nothing, "0,0", wtb_tab.Descrizione), ",")
					.NID = CInt(str(0))
					.TID = CInt(str(1))


				Else
					' Satellite frequency and symbol rate are multiplied by 1000, the inverse of
					' the truncating division in Generic_to_Spark. Example: 11766 becomes
					' 11766000.
					.frequency = xTAB.tb_TP.frequency * 1000
					.symbol_rate = xTAB.tb_TP.symbol_rate * 1000
					.polarization = xTAB.tb_TP.polarization
					.fec_inner = xTAB.tb_TP.fec
					.inversion = (From f In wtb_Inversion Where f.key = 2).First.Descrizione
					.modulation = xTAB.tb_TP.modulation_mode
					' fec > "7/8" is a text comparison. "8/9" and "9/10" sort after "7/8" and
					' select system and pilot key 1 with roll-off key 3. "3/4" and "5/6" select 0
					' and -1.
					.system = (From f In wtb_StandardTrasm Where f.key = If(xTAB.tb_TP.fec > "7/8", 1, 0)).First.Descrizione
					.pilot = (From f In wtb_Pilot Where f.key = If(xTAB.tb_TP.fec > "7/8", 1, 0)).First.Descrizione
					.rolloff = (From f In wtb_E2_RollOff Where f.key = If(xTAB.tb_TP.fec > "7/8", 3, -1)).First.Descrizione
				End If

			End With

			w_tb_ListaSatelliti.Add(xSatellite)
			xdxd += 1

		Next

		w_tb_ListaCanaliGenerali.Clear()

		' Left-joins each channel to its transponder by tp_key, then that transponder to its
		' satellite by sat_key. The IsNothing guards turn a missing record into key -1 so the join
		' can run; such channels end with tb_SAT Nothing.
		Dim QueryTID = From tb1 In w_tb_spark_Ch
					Group Join tb2 In w_tb_spark_Tp On tb1.tp_key Equals If(IsNothing(tb2), -1, tb2.tp_key) Into tbList = Group
					Distinct
					From tb3 In tbList.DefaultIfEmpty
					Group Join tb4 In w_tb_spark_sat On If(IsNothing(tb3), -1, tb3.sat_key) Equals tb4.sat_key Into tbList1 = Group
					Distinct
					From tb5 In tbList1.DefaultIfEmpty
					Select tb_CH = tb1, tb_TP = tb3, tb_SAT = tb5


		For Each xTAB In QueryTID.Distinct

			Dim xCanale As New ListaCanali()


			' Channels without a matching satellite are not added.
			If Not xTAB.tb_SAT Is Nothing Then

				With xCanale

					'service_type = 0 = tv 1 = radio

					.id = xTAB.tb_CH.service_key
					.typeCanale = xTAB.tb_CH.service_type
					.NomeCanale = xTAB.tb_CH.name
					.Provider = xTAB.tb_CH.provider
					.NomeSatellite = xTAB.tb_SAT.name
					.TID = xTAB.tb_TP.transport_stream_id
					.NID = xTAB.tb_TP.original_network_id
					.SID = xTAB.tb_CH.service_id
					.satPos = xTAB.tb_SAT.longitude
					' As in the satellite list, longitude 0 means position 8888 and the
					' terrestrial branch. Here sat_type is not checked.
					If xTAB.tb_SAT.longitude = 0 Then .satPos = 8888
					If xTAB.tb_SAT.longitude = 0 Then
						.frequency = xTAB.tb_TP.frequency
						.SymRate = xTAB.tb_TP.symbol_rate
						.BandWidth = xTAB.tb_TP.band
						.CodeRateHP = (From f In wtb_CodeRateHP Where f.key = 5).First.Descrizione
						.CodeRateLP = (From f In wtb_CodeRateLP Where f.key = 5).First.Descrizione
						.TrasmissionMode = (From f In wtb_TrasmissionMode Where f.key = 2).First.Descrizione
						.GuardInterval = (From f In wtb_GuardInterval Where f.key = 4).First.Descrizione
						.HierarchyInformation = (From f In wtb_HierarchyInfo Where f.key = 4).First.Descrizione
						.MODD = 2
						.TpFTAflag = (From f In wtb_TpFTAFlag Where f.key = 0).First.Descrizione
						.SymRate = 0
						' TrasponderFlag is -1 for terrestrial channels and 0 for satellite ones.
						.TrasponderFlag = -1

						Dim wtb_tab = (From tb1 In wtb_Spark_TIDNID Where tb1.key = xTAB.tb_TP.frequency).FirstOrDefault
						Dim str() As String = Split(If(wtb_tab Is Nothing, "0,0", wtb_tab.Descrizione), ",")

						.NID = CInt(str(0))
						.TID = CInt(str(1))

					Else

						.frequency = xTAB.tb_TP.frequency * 1000
						.SymRate = xTAB.tb_TP.symbol_rate * 1000
						.Polarization = xTAB.tb_TP.polarization
						.FEC = xTAB.tb_TP.fec
						.Inversion = (From f In wtb_Inversion Where f.key = 2).First.Descrizione
						.Modulation = xTAB.tb_TP.modulation_mode
                        ' For channels, DVB-S2 is chosen from the modulation text. The satellite
                        ' list uses the FEC comparison instead.
                        .StandardTrasm = If(xTAB.tb_TP.modulation_mode = "8PSK", "DVB-S2", "DVB-S")
                        .pilot = (From f In wtb_Pilot Where f.key = If(xTAB.tb_TP.fec > "7/8", 1, 0)).First.Descrizione
						.RollOff = (From f In wtb_E2_RollOff Where f.key = If(xTAB.tb_TP.fec > "7/8", 3, -1)).First.Descrizione
						.TpFTAflag = ""
						.TrasponderFlag = 0

					End If

					' CalculateNamespace reads satPos, frequency, NID and TID, so it must run
					' after both branches have set them. For terrestrial channels, NID and TID are
					' the lookup values.
					.NameSpaces = Modulo_Enigma2.CalculateNamespace(.satPos, .frequency, .NID, .TID)
					.VPID = xTAB.tb_CH.video_pid
					.TeletextPID = -1
					.PCRPID = xTAB.tb_CH.pcr_pid
					.PMTPID = xTAB.tb_CH.pmt_pid
					.AC3PID = -1
					' First throws if video_type has no entry in wtb_Spark_TypeVideo. The audio
					' type lookup below uses FirstOrDefault and falls back to an empty type.
					.VType = (From f In wtb_Spark_TypeVideo Where f.key = xTAB.tb_CH.video_type).First.Descrizione
					.AudioChannel = -1
					.AC3Delay = -1
					.PCMDelay = -1
					.SubtitlePD = -1
					.TeletextPID = -1
					.SFlags = -1
					.ServiceNumber = 0

					' Servicetype is 1 for TV and 2 for radio, replaced by 25 when hd is 1.
					' Example: a TV channel with hd 1 ends as 25, and a radio channel with hd 0
					' ends as 2.
					.Servicetype = If(xTAB.tb_CH.service_type = 0, 1, 2)
					.Servicetype = If(xTAB.tb_CH.hd = 1, 25, .Servicetype)

					.Genere = -1
					.Audio_num = 1
					' The audio fields are ';'-terminated lists holding one entry, the form that
					' Generic_to_Spark splits apart again.
					.Audio_pid = xTAB.tb_CH.audio_pid.ToString & ";"
					Dim xAudio_type = (From f In wtb_Spark_TypeAudio Where f.key = xTAB.tb_CH.audio_type).FirstOrDefault
					.Audio_type = If(xAudio_type Is Nothing, "", xAudio_type.Descrizione) + ";"
					.decodifica = xTAB.tb_CH.encrypt
					.Audio_Lang = If(xTAB.tb_CH.audio_lang = "NULL", "", xTAB.tb_CH.audio_lang) + ";"
					.HD = If(xTAB.tb_CH.hd = 1, True, False)
					' criptato is False only for the text NULL, in any letter case.
					.criptato = If(xTAB.tb_CH.encrypt.ToUpper = "NULL", False, True)
					.blocked = False
					.lock = If(xTAB.tb_CH.block = 0, False, True)
					.newServ = False
					.radio = If(xTAB.tb_CH.service_type = 1, True, False)
					.skip = If(xTAB.tb_CH.bskip = 0, False, True)
					' tunerA and tunerB are opposite flags, set by whether the satellite longitude
					' is 0.
					.tunerA = If(xTAB.tb_SAT.longitude = 0, True, False)
					.tunerB = If(xTAB.tb_SAT.longitude = 0, False, True)
					.TV = If(xTAB.tb_CH.service_type = 1, False, True)
					.bNoSDT = False
					.bNoPMT = False

				End With

				w_tb_ListaCanaliGenerali.Add(xCanale)
				xdxd += 1

			End If
		Next


		'---------------------- favoriti

		w_tb_ListaPreferiti.Clear()

		' xPrecBouquet and xIDBouquet carry the current bouquet name and number from row to row.
		' xIDBouquet starts at -1, so the first header becomes 0. Each marker or channel belongs
		' to the last header before it in list order.
		Dim xPrecBouquet As String = ""
		Dim xIDPreferiti As Integer = 0
		Dim xIDBouquet As Integer = -1

		' Joins favourites to channels by service_key, turning header key 0 into -1 so headers
		' find no channel, then joins channels to satellites. Headers and markers end with tb_CH
		' Nothing.
		Dim QueryFav = From tb1 In w_tb_spark_Fav
					Group Join tb2 In w_tb_spark_Ch On If(tb1.service_key = 0, -1, tb1.service_key) Equals tb2.service_key Into tbList = Group
					Distinct
					From tb3 In tbList.DefaultIfEmpty
					Group Join tb4 In w_tb_spark_sat On If(IsNothing(tb3), 0, tb3.sat_key) Equals tb4.sat_key Into tbList1 = Group
					Distinct
					From tb5 In tbList1.DefaultIfEmpty
					Select tb_FAV = tb1, tb_CH = tb3, tb_SAT = tb5

		For Each xTAB In QueryFav

			If xTAB.tb_CH Is Nothing Then

				Dim xPreferiti As New ListaPreferiti()

				' A marker row stays in the current bouquet and keeps its text as CanaleName.
				If xTAB.tb_FAV.service_key = -1 Then

					xPreferiti.BouquetName = xPrecBouquet
					xPreferiti.FavoriteType = -1
					xPreferiti.IDBouquet = xIDBouquet
					xPreferiti.satPos = -1
					xPreferiti.NomeSatellite = -1
					xPreferiti.SID = -1
					xPreferiti.idChannel = -1
					xPreferiti.CanaleName = xTAB.tb_FAV.name
					xPreferiti.IDPreferiti = xIDPreferiti
					xPreferiti.TypeBouquet = xTAB.tb_FAV.service_type


				Else

					' A header row opens the next bouquet. Example: header, channel, marker,
					' header gives IDBouquet 0, 0, 0, 1 and IDPreferiti 0, 1, 2, 3.
					xIDBouquet += 1
					xPreferiti.BouquetName = xTAB.tb_FAV.name
					xPreferiti.FavoriteType = -1
					xPreferiti.IDBouquet = xIDBouquet
					xPreferiti.satPos = -1
					xPreferiti.NomeSatellite = -1
					xPreferiti.SID = -1
					xPreferiti.idChannel = -1
					xPreferiti.CanaleName = ""
					xPreferiti.IDPreferiti = xIDPreferiti
					xPreferiti.TypeBouquet = xTAB.tb_FAV.service_type

					Dim xNomeBouquet = xTAB.tb_FAV.name
					xPrecBouquet = xTAB.tb_FAV.name

				End If

				w_tb_ListaPreferiti.Add(xPreferiti)
				xIDPreferiti += 1

			ElseIf xTAB.tb_CH.tp_key <> -1 Then

				' A channel row whose channel has tp_key -1 is not added and uses no IDPreferiti
				' number.
				Dim xPreferiti As New ListaPreferiti()

				With xPreferiti
					.BouquetName = xTAB.tb_FAV.name
					.FavoriteType = 1
					.IDBouquet = xIDBouquet
					' satPos uses the same 0-to-8888 mapping as the channel list.
					.satPos = If(xTAB.tb_SAT.longitude = 0, 8888, xTAB.tb_SAT.longitude)
					.NomeSatellite = xTAB.tb_SAT.name
					.satPos = If(xTAB.tb_SAT.longitude = 0, 8888, xTAB.tb_SAT.longitude)
					.SID = xTAB.tb_CH.service_id
					' idChannel is the favourite's service_key, which equals the channel id set
					' from service_key in the channel section.
					.idChannel = xTAB.tb_FAV.service_key
					.CanaleName = xTAB.tb_CH.name
					.IDPreferiti = xIDPreferiti
					.TypeBouquet = xTAB.tb_FAV.service_type
				End With

				w_tb_ListaPreferiti.Add(xPreferiti)

				xIDPreferiti += 1

			End If

		Next

		Return True

	End Function


	Public Function Generic_to_Spark(impost As String) As Boolean

		' Only satellites and transponders are cleared here. The channel and favourite working
		' lists are cleared at the start of their own sections.
		w_tb_spark_sat.Clear()
		w_tb_spark_Tp.Clear()

		' sat_key holds the last satellite position seen, not a key. x1 numbers satellites from 1,
		' and x2 numbers transponders from 1 across all satellites.
		Dim sat_key = -1
		Dim x1 As Integer = 0
		Dim x2 As Integer = 0

		Dim CampoSt As Object
		Dim presente As Boolean = False

		' impost is a ';'-separated settings string. Fields 0-2 are tuner_num, longitude and
		' latitude; field 3 is tuner_type_idex; 4-14 are the first settings set and 15-25 the _2
		' set. Any other field count uses defaults.
		Dim str() As String = Split((impost), ";")

		If impost = "" Or str.Length <> 26 Then
			presente = False
			w_tuner_num = 2
			w_longitude = 0
			w_latitude = 0
		Else
			presente = True
			w_tuner_num = CInt(str(0))
			w_longitude = CInt(str(1))
			w_latitude = CInt(str(2))
		End If

		' Rows (one per transponder) are sorted by position, then frequency, so each position's
		' rows are adjacent. Each change of position creates one spark_Sat.
		For Each xSatellite As ListaSatelliti In From w_ListaSatelliti In w_tb_ListaSatelliti Order By w_ListaSatelliti.position, w_ListaSatelliti.frequency

			If Not xSatellite.position = sat_key Then


				Dim w_sat As New spark_Sat()

				x1 += 1

				w_sat.sat_key = x1
				w_sat.name = xSatellite.SatName
				w_sat.longitude = xSatellite.position
				'sat_type - T= sat terrestre S2 sat SAT lnb
				w_sat.sat_type = If(xSatellite.position <> 8888, "S2", "T")
				' Without settings, each satellite gets defaults and the _2 set copies the first
				' set. With settings, the same 26 values are applied to every satellite.
				If Not presente Then
					w_sat.tuner_type_idex = 1
					' lnb_generic_to_spark returns the lnb text and writes the oscillator value
					' into UserFreq through its ByRef parameter.
					w_sat.lnb = lnb_generic_to_spark(w_sat.UserFreq, xSatellite.lnb_type, xSatellite.lnb_low, xSatellite.lnb_high)
					w_sat.k22 = If(xSatellite.k22 = True, "ON", "OFF")
					w_sat.v12 = If(xSatellite.v12 = True, "ON", "OFF")
					w_sat.diseqc1_0 = "OFF"
					w_sat.diseqc1_1 = "OFF"
					w_sat.power = "13/18"
					w_sat.motor = "OFF"
					w_sat.unicable_channel = 0
					w_sat.unicable_freq = 0
					w_sat.unicable_sat = 0
					w_sat.lnb_2 = w_sat.lnb
					w_sat.k22_2 = w_sat.k22
					w_sat.v12_2 = w_sat.v12
					w_sat.diseqc1_0_2 = w_sat.diseqc1_0
					w_sat.diseqc1_1_2 = w_sat.diseqc1_1
					w_sat.power_2 = w_sat.power
					w_sat.motor_2 = w_sat.motor
					w_sat.UserFreq_2 = w_sat.UserFreq
					w_sat.unicable_channel_2 = w_sat.unicable_channel
					w_sat.unicable_freq_2 = w_sat.unicable_freq
					w_sat.unicable_sat_2 = w_sat.unicable_sat

				Else
					w_sat.tuner_type_idex = CInt(str(3))
					w_sat.lnb = str(4)
					w_sat.k22 = str(5)
					w_sat.v12 = str(6)
					w_sat.diseqc1_0 = str(7)
					w_sat.diseqc1_1 = str(8)
					w_sat.power = str(9)
					w_sat.motor = str(10)
					w_sat.UserFreq = CInt(str(11))
					w_sat.unicable_channel = CInt(str(12))
					w_sat.unicable_freq = CInt(str(13))
					w_sat.unicable_sat = CInt(str(14))

					w_sat.lnb_2 = str(15)
					w_sat.k22_2 = str(16)
					w_sat.v12_2 = str(17)
					w_sat.diseqc1_0_2 = str(18)
					w_sat.diseqc1_1_2 = str(19)
					w_sat.power_2 = str(20)
					w_sat.motor_2 = str(21)
					w_sat.UserFreq_2 = CInt(str(22))
					w_sat.unicable_channel_2 = CInt(str(23))
					w_sat.unicable_freq_2 = CInt(str(24))
					w_sat.unicable_sat_2 = CInt(str(25))


				End If

				w_tb_spark_sat.Add(w_sat)

				sat_key = xSatellite.position

			End If


			Dim w_Tp As New spark_Tp()
			x2 += 1

			w_Tp.tp_key = x2
			' Each transponder is tied to the satellite just created or still current, through x1.
			w_Tp.sat_key = x1
			w_Tp.transport_stream_id = xSatellite.TID
			w_Tp.original_network_id = xSatellite.NID

			If xSatellite.position = 8888 Then 'sat ter

				' A terrestrial frequency is rounded to one decimal in thousands, which is the
				' nearest 100: 474166 goes to 474.166, then 474.2, then 474200. ToEven sends exact
				' halves to the even digit.
				w_Tp.frequency = Math.Round(xSatellite.frequency / 1000, 1, MidpointRounding.ToEven) * 1000
				w_Tp.symbol_rate = xSatellite.symbol_rate

				CampoSt = (From tb1 In wtb_Spark_BandWidth Where tb1.Descrizione.ToUpper = xSatellite.BandWidth.ToUpper).FirstOrDefault
				' Bandwidth descriptions are matched ignoring case. No match leaves band empty.
				w_Tp.band = If(CampoSt Is Nothing, "", CampoSt.key)

				w_Tp.channel_no = CInt(Canale_DTT(xSatellite.frequency))

			Else  					'sat Sat

				' Satellite values are divided by 1000 and truncated: 11766000 becomes 11766, and
				' 27500000 becomes 27500.
				wCampoSingle = xSatellite.frequency
				w_Tp.frequency = Math.Truncate(wCampoSingle / 1000)
				wCampoSingle = xSatellite.symbol_rate
				w_Tp.symbol_rate = Math.Truncate(wCampoSingle / 1000)

				CampoSt = (From tb1 In wtb_Spark_FEC Where tb1.Descrizione = xSatellite.fec_inner).FirstOrDefault
				' An unknown FEC description falls back to AUTO; an unknown modulation falls back
				' to 0.
				w_Tp.fec = If(CampoSt Is Nothing, "AUTO", CampoSt.key)

				CampoSt = (From tb1 In wtb_Spark_Modulazione Where tb1.Descrizione = xSatellite.modulation).FirstOrDefault
				w_Tp.modulation_mode = If(CampoSt Is Nothing, 0, CampoSt.key)

				w_Tp.polarization = xSatellite.polarization

			End If

			w_tb_spark_Tp.Add(w_Tp)


		Next

		'---------------------------- canali

		w_tb_spark_Ch.Clear()

		' newList pairs every new transponder with its satellite, so channels can match on
		' transponder data and satellite longitude together.
		Dim newList = From tb1 In w_tb_spark_Tp Join tb2 In w_tb_spark_sat On tb1.sat_key Equals tb2.sat_key
					  Select ch_tb = tb1, sat_tb = tb2

		' Each generic channel is matched on frequency, NID, TID, polarization, symbol rate and
		' position. Frequency and symbol rate are converted as for the transponders above
		' (rounding for 8888, TroncaSingle otherwise). Changing one conversion without the other
		' drops channels.
		Dim QueryNID = From tb1 In w_tb_ListaCanaliGenerali
					   Group Join tb2 In newList On If(tb1.satPos = 8888, Math.Round(tb1.frequency / 1000, 1, MidpointRounding.ToEven) * 1000, TroncaSingle(tb1.frequency)) Equals tb2.ch_tb.frequency And
							tb1.NID Equals tb2.ch_tb.original_network_id And
							tb1.TID Equals tb2.ch_tb.transport_stream_id And
							tb1.Polarization Equals tb2.ch_tb.polarization And
							If(tb1.satPos = 8888, tb1.SymRate, TroncaSingle(tb1.SymRate)) Equals tb2.ch_tb.symbol_rate And
							tb1.satPos Equals tb2.sat_tb.longitude Into tbList1 = Group
					   Distinct
					   From tb3 In tbList1.DefaultIfEmpty
					   Select ch_tb = tb1, tp_tb = tb3
					   Order By ch_tb.satPos, ch_tb.frequency

		For Each tbCh In QueryNID

			' Channels without a matching transponder are not converted.
			If Not IsNothing(tbCh.tp_tb) Then

				'service_type = 0 = tv 1 = radio

				Dim tb_Ch As New Spark_Ch()

				tb_Ch.sat_key = tbCh.tp_tb.sat_tb.sat_key
				tb_Ch.tp_key = tbCh.tp_tb.ch_tb.tp_key
				' service_key reuses the generic channel id; the favourites section relies on this
				' through idChannel.
				tb_Ch.service_key = tbCh.ch_tb.id
				tb_Ch.service_type = If(tbCh.ch_tb.radio, 1, 0)
				tb_Ch.tuner_type_idex = 1
				tb_Ch.sat_type = If(tbCh.ch_tb.satPos = 8888, "T", "S2")
				tb_Ch.service_id = tbCh.ch_tb.SID
				' -1 PIDs become 0, and the prog writers then write 0 as 8191.
				tb_Ch.pmt_pid = If(tbCh.ch_tb.PMTPID = -1, 0, tbCh.ch_tb.PMTPID)
				tb_Ch.video_pid = If(tbCh.ch_tb.VPID = -1, 0, tbCh.ch_tb.VPID)

				' Only the first entry of each ';' list is kept. Example: Audio_pid "512;513;"
				' gives 512, and Audio_Lang "ita;eng;" gives ITA. An empty language becomes NULL.
				If tbCh.ch_tb.Audio_num = 0 Then
					tb_Ch.audio_pid = 0
					tb_Ch.audio_lang = "NULL"
					tb_Ch.audio_type = "NULL"
				Else
					If tbCh.ch_tb.Audio_pid = "" Then tbCh.ch_tb.Audio_pid = "0;"
					Dim AudioPid = Split(tbCh.ch_tb.Audio_pid, ";")
					tb_Ch.audio_pid = If(CDbl(AudioPid(0)) = -1, 0, AudioPid(0))

					Dim AudioLang = Split(tbCh.ch_tb.Audio_Lang, ";")
					tb_Ch.audio_lang = If(AudioLang(0).ToUpper = "", "NULL", AudioLang(0).ToUpper)

					Dim AudioType As String() = Split(tbCh.ch_tb.Audio_type, ";")

					Dim xAudioType = (From tb1 In wtb_Spark_TypeAudio Where tb1.Descrizione.ToUpper = AudioType(0).ToUpper).
						FirstOrDefault
					tb_Ch.audio_type = If(xAudioType Is Nothing, "NULL", xAudioType.key)
				End If

				tb_Ch.pcr_pid = If(tbCh.ch_tb.PCRPID = -1, 0, tbCh.ch_tb.PCRPID)
				tb_Ch.block = If(tbCh.ch_tb.lock = True, 1, 0)
				tb_Ch.bskip = If(tbCh.ch_tb.skip = True, 1, 0)

				Dim VideoType = (From tb1 In wtb_Spark_TypeVideo Where tb1.Descrizione = tbCh.ch_tb.VType).FirstOrDefault
				' A video type with no table entry defaults to MPEG2_VIDEO.
				tb_Ch.video_type = If(VideoType Is Nothing, "MPEG2_VIDEO", VideoType.key)

				tb_Ch.provider = tbCh.ch_tb.Provider
				tb_Ch.encrypt = tbCh.ch_tb.decodifica
				tb_Ch.hd = If(tbCh.ch_tb.HD, 1, 0)
				tb_Ch.name = tbCh.ch_tb.NomeCanale

				w_tb_spark_Ch.Add(tb_Ch)

			End If

		Next

		'tb_spark_Fav.service_key = 0 bouquet, tb_spark_Fav.service_key = -1 prog marcatore,
		'altrimenti service_key = prog
		w_tb_spark_Fav.Clear()

		' Inverse of the favourites mapping in Spark_to_Generic. A FavoriteType -1 row with a
		' channel name becomes a marker (-1), a row with idChannel -1 becomes a header (0), and
		' any other row keeps idChannel as service_key.
		For Each xPreferiti In w_tb_ListaPreferiti

			Dim tb_Fav As New Spark_Fav()


			If xPreferiti.FavoriteType = -1 And xPreferiti.CanaleName <> "" Then

				tb_Fav.service_key = -1
				tb_Fav.name = xPreferiti.CanaleName

			Else

				tb_Fav.service_key = If(xPreferiti.idChannel = -1, 0, xPreferiti.idChannel)
				tb_Fav.name = xPreferiti.BouquetName

			End If

			tb_Fav.service_type = xPreferiti.TypeBouquet
			' block is reset to 0 for every favourite row.
			tb_Fav.block = 0
			w_tb_spark_Fav.Add(tb_Fav)

		Next

		Return True

	End Function

	''' <summary>
	''' riduzione a 32 preferiti Radio/TV
	''' </summary>
	Public Function Adeguamento_Spark(tipoSpark As Integer) As Boolean

		' Asks for confirmation with msg031, where XXX, YYY, ZZZ and WWW become the model label
		' and the limits 32, 300 and 15000, and each { becomes a line feed. Declining returns
		' False with nothing changed.
		Dim altroMod As frmMessageBox = New frmMessageBox("Input", messageIcon.info,
														  Replace(Replace(
																	 Replace(Replace(
																			 Replace(msg031, "XXX", "Spark/Spark2", 1,
																					 -1, CompareMethod.Binary),
																			 "YYY", 32.ToString, 1, -1,
																			 CompareMethod.Binary), "ZZZ",
																	 300.ToString, 1,
																	 -1, CompareMethod.Binary), "WWW",
															 15000.ToString, 1, -1, CompareMethod.Binary),
														"{", vbLf, 1, -1, CompareMethod.Binary))
		altroMod.ShowDialog()
		If Not altroMod.Risposta Then Return False

		' Processes pending window messages after the dialog closes, before the long loops.
		Windows.Forms.Application.DoEvents()

		' w_Fav_* count accepted bouquets from 1, so the 33rd header of a type is the first
		' refused. w_Ch_* count entries in the current bouquet and reset on each accepted header.
		Dim w_Fav_Tv As Integer = 1
		Dim w_Fav_Radio As Integer = 1
		Dim w_Ch_Tv As Integer = 0
		Dim w_Ch_Radio As Integer = 0



		w_tb_ListaPreferiti.Clear()

		' Reads the full tb_ lists and writes trimmed copies into the w_tb_ lists. Rows with
		' satPos 9999 are left out.
		For Each emp In From tbapp In tb_ListaPreferiti Where Not tbapp.satPos = 9999


			If emp.FavoriteType = -1 And emp.CanaleName = "" Then
				If emp.TypeBouquet = 0 Then
					' A refused header sets the entry counter to 300, so every row after it up to
					' the next header is refused too.
					If w_Fav_Tv > 32 Then w_Ch_Tv = 300 : Continue For
					w_Fav_Tv += 1

					w_Ch_Tv = 0
					w_tb_ListaPreferiti.Add(emp)
				Else
					If w_Fav_Radio > 32 Then w_Ch_Radio = 300 : Continue For
					w_Fav_Radio += 1

					w_Ch_Radio = 0
					w_tb_ListaPreferiti.Add(emp)
				End If
			End If

			' Marker rows are kept only for the Spark2 model, and they count toward their
			' bouquet's 300 entries.
			If tipoSpark = ESettings_form.enumSparkModel.Spark2 Then
				If emp.FavoriteType = -1 And Not emp.CanaleName = "" Then
					If emp.TypeBouquet = 0 Then
						If w_Ch_Tv >= 300 Then Continue For
						w_Ch_Tv += 1
						w_tb_ListaPreferiti.Add(emp)
					Else
						If w_Ch_Radio >= 300 Then Continue For
						w_Ch_Radio += 1
						w_tb_ListaPreferiti.Add(emp)
					End If
				End If
			End If

			' Channel rows are kept while their bouquet holds fewer than 300 entries.
			If emp.FavoriteType = 1 And Not emp.idChannel = -1 Then
				If emp.TypeBouquet = 0 Then
					If w_Ch_Tv < 300 Then
						w_Ch_Tv += 1
						w_tb_ListaPreferiti.Add(emp)
					End If
				Else
					If w_Ch_Radio < 300 Then
						w_Ch_Radio += 1
						w_tb_ListaPreferiti.Add(emp)
					End If
				End If
			End If
		Next


		' pulisco elenco
		Dim xAllCh = From cust In tb_ListaCanaliGenerali
				  Where Not cust.IPTV

		' Ids of channels used in kept TV bouquets. These LINQ queries are deferred, so they are
		' evaluated when enumerated, after w_tb_ListaPreferiti is complete.
		Dim xNoDeleteTV = (From cust In xAllCh Where cust.TV Or cust.radio Select cust.id).Intersect(
					From emp In w_tb_ListaPreferiti Where emp.TypeBouquet = 0 Select emp.idChannel)

		' Ids used in radio bouquets, minus those already in the TV set, so no channel is added
		' twice.
		Dim xNoDeleteRadio = (From cust In xAllCh Where cust.radio Or cust.TV Select cust.id).Intersect(
					From emp In w_tb_ListaPreferiti Where emp.TypeBouquet = 1 Select emp.idChannel).Except(xNoDeleteTV)

		' Channels that appear in no kept bouquet; they are added afterwards only while totals
		' stay within limits.
		Dim xNoDeleteTVBouquet = (From cust In xAllCh Select cust.id).Except(
					From emp In w_tb_ListaPreferiti Select emp.idChannel)

        Dim xAllCount = xAllCh.Count
        Dim xNoDeleteTVBouquetCount = xNoDeleteTVBouquet.Count
        Dim xNoDeleteTVCount = xNoDeleteTV.Count
        Dim xNoDeleteRadioCount = xNoDeleteRadio.Count


        ' Rebuilt in three passes: TV bouquet channels, radio bouquet channels, then channels in
        ' no bouquet.
        w_tb_ListaCanaliGenerali.Clear()


		For Each Tbnoti In xNoDeleteTV
			Dim wch = tb_ListaCanaliGenerali.Find(Function(cust) cust.id = Tbnoti)
			' A Nothing provider or name is replaced by an empty string before the channel is
			' kept.
			If wch.Provider Is Nothing Then wch.Provider = ""
			If wch.NomeCanale Is Nothing Then wch.NomeCanale = ""
			w_tb_ListaCanaliGenerali.Add(wch)
		Next
		For Each Tbnoti In xNoDeleteRadio
			Dim wch = tb_ListaCanaliGenerali.Find(Function(cust) cust.id = Tbnoti)
			If wch.Provider Is Nothing Then wch.Provider = ""
			If wch.NomeCanale Is Nothing Then wch.NomeCanale = ""
			w_tb_ListaCanaliGenerali.Add(wch)
		Next

		' Counts start from the favourite channels already added. The radio count includes every
		' entry whose TV flag is False.
		Dim w_conta_TV_2 As Integer = w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.TV = True).Count
		Dim w_conta_Radio_2 As Integer = w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.TV = False).Count


		For Each Tbnoti In xNoDeleteTVBouquet

			Dim wch = tb_ListaCanaliGenerali.Find(Function(cust) cust.id = Tbnoti)

			If wch.TV Then
				w_conta_TV_2 += 1

				If wch.Provider Is Nothing Then wch.Provider = ""
				If wch.NomeCanale Is Nothing Then wch.NomeCanale = ""

				' Exit For ends the whole pass, so once either total passes its limit (15000 TV,
				' 5000 radio), no further channel of either kind is added. Example: with 14990 TV
				' favourites, ten more are added and the eleventh stops the loop.
				If w_conta_TV_2 > 15000 Then
					Exit For
				End If

				w_tb_ListaCanaliGenerali.Add(wch)

			End If

			If wch.radio Then
				w_conta_Radio_2 += 1

				If wch.Provider Is Nothing Then wch.Provider = ""
				If wch.NomeCanale Is Nothing Then wch.NomeCanale = ""

				If w_conta_Radio_2 > 5000 Then
					Exit For
				End If

				w_tb_ListaCanaliGenerali.Add(wch)
			End If

		Next


		'scrittura preferiti e canali
		Dim w_tb_fav As Integer = w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.TV = True).Count
		Dim w_tb_fav_radio As Integer = w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.TV = False).Count

		' Satellite rows are then trimmed, ordered by position and tuning values.
		Dim w_conta_Sat_Tot = 0
		Dim w_conta_55 = 0
		Dim w_last_satPos = -1


		w_tb_ListaSatelliti.Clear()

		For Each _tbSat As ListaSatelliti In From tb1 In tb_ListaSatelliti Where Not tb1.position = 9999 Order By tb1.position, tb1.frequency, tb1.polarization, tb1.symbol_rate, tb1.fec_inner

			If Not _tbSat.position = w_last_satPos Then
				w_conta_Sat_Tot += 1
				w_conta_55 = 0
				w_last_satPos = _tbSat.position
				' The 256th distinct position ends the loop. Within one position, rows after the
				' 1024th are skipped while counting continues.
				If w_conta_Sat_Tot > 255 Then Exit For
			End If

			w_conta_55 += 1
			If w_conta_55 > 1024 Then Continue For
			w_tb_ListaSatelliti.Add(_tbSat)
		Next


		Return True

	End Function

	''' <summary>
	''' correzione file
	''' </summary>
	Public Function ApreFile(filepath As String, encod As System.Text.Encoding) As StreamReader

		' Copies the file byte by byte into file.tmp in the startup folder, changing every byte of
		' value 2 into a comma. FileMode.Open throws if the source does not exist.
		Dim MyFile As New FileStream(filepath, FileMode.Open)
		Dim Elenco As FileStream
		' If the temp file cannot be created, the source stream is closed before the exception is
		' rethrown.
		Try
			Elenco = New FileStream(Windows.Forms.Application.StartupPath & "\file.tmp", FileMode.Create)
		Catch
			MyFile.Close()
			Throw
		End Try

		Dim w_CorrettoHex As Boolean = False

		For I As Integer = 0 To MyFile.Length - 1
			Dim n As Byte = CByte(MyFile.ReadByte)
			If n = 2 Then
				n = Text.Encoding.ASCII.GetBytes(",")(0)
				w_CorrettoHex = True
			End If
			Elenco.WriteByte(n)
		Next

		MyFile.Close()
		Elenco.Close()

		' Returns a reader on the original when nothing was replaced, otherwise on file.tmp.
		' file.tmp is rewritten on every call either way.
		If Not w_CorrettoHex Then
			Return New StreamReader(filepath, encod)
		Else
			Return New StreamReader(Windows.Forms.Application.StartupPath & "\file.tmp", encod)
		End If

	End Function

	''' <summary>
	''' conversione LNB spark 2 generic
	''' </summary>
	Public Function lnb_spark_to_generic(ByVal wlnb As String, ByRef lnb_type As String, ByRef lnb_low As Integer, ByRef lnb_high As Integer) As Boolean

		' Substrings are tested in a fixed order, so combined texts must be checked before their
		' parts. "Uni.(9750/10600)" also contains 9750 and 10600 and must hit the first branch.
		' Texts made by lnb_generic_to_spark map back to the same type and frequencies.
		If InStr(wlnb, "9750/10600", CompareMethod.Binary) Then
			lnb_type = "Universal"
			lnb_low = 9750
			lnb_high = 10600
			Return True
		ElseIf InStr(wlnb, "9750/10750", CompareMethod.Binary) Then
			lnb_type = "Universal"
			lnb_low = 9750
			lnb_high = 10750
			Return True
		ElseIf InStr(wlnb, "5150", CompareMethod.Binary) Then
			lnb_type = "Standard"
			' Text containing 5150 gives Standard, 5110, 0, the combination that
			' lnb_generic_to_spark turns back into C_Band(5150).
			lnb_low = 5110
			lnb_high = 0
			Return True
		ElseIf InStr(wlnb, "9750", CompareMethod.Binary) Then
			lnb_type = "Standard"
			lnb_low = 9750
			lnb_high = 0
			Return True
		ElseIf InStr(wlnb, "10600", CompareMethod.Binary) Then
			lnb_type = "Standard"
			lnb_low = 0
			lnb_high = 10600
			Return True
		ElseIf InStr(wlnb, "11300", CompareMethod.Binary) Then
			lnb_type = "Universal"
			lnb_low = 0
			lnb_high = 11300
			Return True

		ElseIf InStr(wlnb, "10000/10450", CompareMethod.Binary) Then
			lnb_type = "Universal"
			lnb_low = 10000
			lnb_high = 10450
			Return True

		ElseIf InStr(wlnb, "10750", CompareMethod.Binary) Then
			lnb_type = "Universal"
			lnb_low = 0
			lnb_high = 10750
			Return True

		Else
			' Unrecognised text leaves the ByRef outputs as the caller had them. Every branch
			' returns True.
			Return True
		End If

	End Function

	''' <summary>
	''' conversione LNB generic 2 spark 2
	''' </summary>
	Public Function lnb_generic_to_spark(ByRef lnb As Integer, lnb_type As String, lnb_low As Integer, lnb_high As Integer) As String

		' With both frequencies 0, the default is Universal 9750/10600. lnb_type, lnb_low and
		' lnb_high are ByVal, so only the local copies change.
		If lnb_high = 0 And lnb_low = 0 Then
			lnb_high = 10600
			lnb_low = 9750
			lnb_type = "Universal"
		End If

		' The ByRef lnb receives the oscillator value: the low value for dual and C band cases,
		' the high value for single-high cases. Example: Standard, 0, 10600 returns "hight
		' Band(10600)" and sets lnb to 10600.
		If lnb_type = "Universal" And lnb_low = 9750 And lnb_high = 10600 Then
			lnb = lnb_low
			Return "Uni.(9750/10600)"
		ElseIf lnb_type = "Universal" And lnb_low = 9750 And lnb_high = 10750 Then
			lnb = lnb_low
			Return "Uni.(9750/10750)"
		ElseIf lnb_type = "Standard" And lnb_low = 5110 And lnb_high = 0 Then
			lnb = lnb_low
			Return "C_Band(5150)"
		ElseIf lnb_type = "Standard" And lnb_low = 0 And lnb_high = 10600 Then
			lnb = lnb_high
			Return "hight Band(10600)"
		ElseIf lnb_type = "Universal" And lnb_low = 0 And lnb_high = 11300 Then
			lnb = lnb_high
			Return "KU Band(11300)"
		ElseIf lnb_type = "Universal" And lnb_low = 10000 And lnb_high = 10450 Then

			lnb = lnb_low
			Return "KU(10000/10450)"

		ElseIf lnb_type = "Universal" And lnb_low = 0 And lnb_high = 10750 Then
			lnb = lnb_high
			Return "KU(10750)"
		Else
			lnb = lnb_low
			' Any other combination returns User, with lnb set to lnb_low.
			Return "User"

		End If

	End Function


End Module
