' Converts receiver channel settings between a set of XML files and the program's generic
' satellite, channel and favorite lists. The files are services, satellites, terrestrial, provider
' bouquets, user bouquets and web TV. Each Read method walks one file with an XmlTextReader and
' appends records to the matching w_tb_ list, copying values from parent elements into every child
' record. Each Write method rebuilds one file from the same list and opens a new parent element
' whenever the grouping key changes between consecutive entries, so list order decides the file's
' structure. NeutrinoHD_to_Generic builds the generic lists from the w_tb_ lists, and
' Generic_to_NeutrinoHD fills the w_tb_ lists back from the generic lists. Position 3584 marks
' terrestrial entries here, 8888 marks them in the generic lists, and 9999 marks web TV entries on
' both sides.
Imports System.IO
Imports System.Xml
Imports System.Globalization

Module Modulo_NeutrinoHD

    Public tb_NeutrinoHD_Satellites As New List(Of NeutrinoHD_Satellites)
    Public tb_NeutrinoHD_Services As New List(Of NeutrinoHD_Services)
    Public tb_NeutrinoHD_uBouquets As New List(Of NeutrinoHD_uBouquets)
    Public tb_NeutrinoHD_Bouquets As New List(Of NeutrinoHD_Bouquets)
    Public tb_NeutrinoHD_webtv As New List(Of NeutrinoHD_webtv)

    ''' <summary>
    ''' The w_tb_ lists are the working set for every method in this module. The Read methods and
    ''' Generic_to_NeutrinoHD append to them, and the Write methods and NeutrinoHD_to_Generic read
    ''' them. Nothing in this module clears them, so reading a file twice, or converting twice,
    ''' leaves every entry in the list twice.
    ''' </summary>
    Public w_tb_NeutrinoHD_Satellites As New List(Of NeutrinoHD_Satellites)
    Public w_tb_NeutrinoHD_Services As New List(Of NeutrinoHD_Services)
    Public w_tb_NeutrinoHD_uBouquets As New List(Of NeutrinoHD_uBouquets)
    Public w_tb_NeutrinoHD_Bouquets As New List(Of NeutrinoHD_Bouquets)
    Public w_tb_NeutrinoHD_webtv As New List(Of NeutrinoHD_webtv)

    ''' <summary>
    ''' Reads services.xml into w_tb_NeutrinoHD_Services as one flat record per S element. Each
    ''' record also carries the satellite data of its enclosing sat or terrestrial element and the
    ''' tuning data of its enclosing TS element, so that WriteServicesNeutrino can rebuild the
    ''' nesting later.
    ''' </summary>
    Public Sub ReadServicesNeutrino(wPath As String)
        ' These locals hold the most recent sat/terrestrial and TS values. They carry over to
        ' every following S element until the next parent element of that kind replaces them.
        Dim wstrSatellite As String = ""
        Dim windSatellite As Integer = 0
        Dim windUncommited As Integer = 0
        Dim wintDiseqc As Integer = 0

        Dim wFrequenza As UInteger = 0
        Dim wFec As Integer = 0
        Dim wSymbolRate As UInteger = 0
        Dim wFecInner As Integer = 0
        Dim wPolarization As Integer = 0

        Dim wTID As UShort = 0
        Dim wNID As UShort = 0

        Dim wbandwidth As Integer = 0
        Dim wHP As Integer = 0
        Dim wLP As Integer = 0
        Dim wconstellation As Integer = 0
        Dim wtransMode As Integer = 0
        Dim wguard As Integer = 0
        Dim whierarchy As Integer = 0
        Dim wmod As Integer = 0
        Dim wsystem As Integer = 0

        ' The path is joined by plain concatenation, so wPath must already end with a directory
        ' separator. There is no existence check, so a missing services.xml ends the method with
        ' an exception. With XmlResolver set to Nothing, no external DTD or entity is fetched.
        Dim xrReader = New XmlTextReader(wPath & "services.xml")
        xrReader.WhitespaceHandling = WhitespaceHandling.None
        xrReader.XmlResolver = Nothing

        Try
        While xrReader.EOF = False
            Try
                ' Any exception from Read, such as malformed XML, closes the reader and is passed
                ' to the caller. Services already added stay in the list.
                xrReader.Read()
            Catch _error As Exception
                xrReader.Close()
                Throw
            End Try
            ' An end tag has the same Name as its start tag. Without this skip, a closing S tag
            ' would add a second service, and a closing sat tag would read its missing attributes
            ' again, which resets the position to 0.
            If xrReader.NodeType = XmlNodeType.EndElement Then Continue While
            ' Sets the satellite context for every TS and S element that follows, until the next
            ' sat or terrestrial element.
            If xrReader.Name = "sat" Then
                wstrSatellite = xrReader.GetAttribute("name")
                windSatellite = xrReader.GetAttribute("position")
                windUncommited = xrReader.GetAttribute("uncommited")
                wintDiseqc = xrReader.GetAttribute("diseqc")

            End If
            ' Terrestrial entries get -1 for uncommited and diseqc. WriteServicesNeutrino writes
            ' neither attribute for position 3584, so these values never reach the file.
            If xrReader.Name = "terrestrial" Then
                wstrSatellite = xrReader.GetAttribute("name")
                windSatellite = xrReader.GetAttribute("position")
                windUncommited = -1
                wintDiseqc = -1
            End If

            If xrReader.Name = "TS" Then
                ' The id and on attributes are hexadecimal. For example, "0044" parses to 68. If
                ' TryParse fails, including when the attribute is missing, the value becomes 0 and
                ' the method continues.
                Integer.TryParse(xrReader.GetAttribute("id"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wTID)
                Integer.TryParse(xrReader.GetAttribute("on"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wNID)
                ' Decimal attributes are converted implicitly. A missing attribute becomes 0,
                ' while a non-numeric value closes the reader and throws out of the method.
                wFrequenza = xrReader.GetAttribute("frq")
                wFec = xrReader.GetAttribute("inv")
                wSymbolRate = xrReader.GetAttribute("sr")
                wFecInner = xrReader.GetAttribute("fec")
                wPolarization = xrReader.GetAttribute("pol")

                ' Every TS reads both the satellite and the terrestrial attribute sets. Attributes
                ' absent from the element become 0, so a satellite TS leaves bw..sys at 0 and a
                ' terrestrial TS leaves sr, fec and pol at 0.
                wbandwidth = xrReader.GetAttribute("bw")
                wHP = xrReader.GetAttribute("hp")
                wLP = xrReader.GetAttribute("lp")
                wconstellation = xrReader.GetAttribute("con")
                wtransMode = xrReader.GetAttribute("tm")
                wguard = xrReader.GetAttribute("gi")
                whierarchy = xrReader.GetAttribute("hi")
                wmod = xrReader.GetAttribute("mod")
                wsystem = xrReader.GetAttribute("sys")

            End If
            ' Each S element becomes one service record. An S element that appears before any sat
            ' element gets an empty satellite name and position 0.
            If xrReader.Name = "S" Then

                Dim wnewRichiesta As New NeutrinoHD_Services
                ' Service id, type, flags and PIDs are all parsed as hexadecimal. A malformed or
                ' missing value becomes 0 and does not stop the read.
                Integer.TryParse(xrReader.GetAttribute("i"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.SID)
                wnewRichiesta.NomeCanale = xrReader.GetAttribute("n")
                Integer.TryParse(xrReader.GetAttribute("t"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.TipoServ)
                Integer.TryParse(xrReader.GetAttribute("s"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.serv_free)


                Integer.TryParse(xrReader.GetAttribute("v"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.VideoPid)
                Integer.TryParse(xrReader.GetAttribute("a"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.AudioPid)
                Integer.TryParse(xrReader.GetAttribute("tx"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.TXTPid)
                Integer.TryParse(xrReader.GetAttribute("p"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.PCRPid)
                Integer.TryParse(xrReader.GetAttribute("vt"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.serv_HD)
                Integer.TryParse(xrReader.GetAttribute("pmt"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.PMTPid)

                ' num and f are parsed as hexadecimal, the same way as the other S attributes.
                Integer.TryParse(xrReader.GetAttribute("num"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.ch_key)
                Integer.TryParse(xrReader.GetAttribute("f"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.f)

                ' This copies the current parent context into the record. The flat record then
                ' stands alone, which both the writer and the generic conversion rely on.
                wnewRichiesta.nomeSatellite = wstrSatellite
                wnewRichiesta.position = windSatellite
                wnewRichiesta.uncommited = windUncommited
                wnewRichiesta.diseqc = wintDiseqc


                wnewRichiesta.TID = wTID
                wnewRichiesta.NID = wNID
                wnewRichiesta.frequency = wFrequenza
                wnewRichiesta.inv = wFec
                wnewRichiesta.symbol_rate = wSymbolRate
                wnewRichiesta.fec_inner = wFecInner
                wnewRichiesta.polarization = wPolarization

                wnewRichiesta.band = wbandwidth
                wnewRichiesta.HP = wHP
                wnewRichiesta.LP = wLP
                wnewRichiesta.constellation = wconstellation
                wnewRichiesta.transMode = wtransMode
                wnewRichiesta.guard = wguard
                wnewRichiesta.hierarchy = whierarchy
                wnewRichiesta.modTrasm = wmod
                wnewRichiesta.system = wsystem


                w_tb_NeutrinoHD_Services.Add(wnewRichiesta)

            End If

        End While
        Finally
            xrReader.Close()
        End Try
        xrReader = Nothing
    End Sub

    ''' <summary>
    ''' Reads satellites.xml into w_tb_NeutrinoHD_Satellites, one record per transponder. Each
    ''' record is stamped with the name, flags and position of its enclosing sat element. If the
    ''' file is missing, nothing is added and no error is raised.
    ''' </summary>
    Public Sub ReadSatellitesNeutrino(wpath As String)
        Dim wstrSatellite As String = ""

        Dim windSatellite As Integer = 0
        Dim wSatFLag As Integer = 0
        If IO.File.Exists(wpath & "satellites.xml") = True Then
            Dim xrReader = New XmlTextReader(wpath & "satellites.xml")
            xrReader.WhitespaceHandling = WhitespaceHandling.None
            xrReader.XmlResolver = Nothing

            Try
            While xrReader.EOF = False
                ' There is no Catch here, so malformed XML closes the reader and throws to the
                ' caller. Transponders read before the error stay in the list.
                xrReader.Read()
                If xrReader.NodeType = XmlNodeType.EndElement Then Continue While
                If xrReader.Name = "sat" Then
                    wstrSatellite = xrReader.GetAttribute("name")
                    ' Missing flags or position attributes become 0 through implicit conversion.
                    ' Non-numeric text throws after the Finally block closes the reader.
                    wSatFLag = xrReader.GetAttribute("flags")
                    windSatellite = xrReader.GetAttribute("position")
                End If
                ' Each transponder copies the last sat context, so a transponder that appears
                ' before any sat element gets an empty name and position 0.
                If xrReader.Name = "transponder" Then
                    Dim wnewRichiesta As New NeutrinoHD_Satellites

                    wnewRichiesta.frequency = xrReader.GetAttribute("frequency")
                    wnewRichiesta.symbol_rate = xrReader.GetAttribute("symbol_rate")
                    wnewRichiesta.polarization = xrReader.GetAttribute("polarization")
                    wnewRichiesta.fec_inner = xrReader.GetAttribute("fec_inner")
                    wnewRichiesta.modulation = xrReader.GetAttribute("modulation")
                    wnewRichiesta.system = xrReader.GetAttribute("system")

                    wnewRichiesta.Name = wstrSatellite
                    wnewRichiesta.flags = wSatFLag
                    wnewRichiesta.position = windSatellite

                    w_tb_NeutrinoHD_Satellites.Add(wnewRichiesta)

                End If

            End While
            Finally
                xrReader.Close()
            End Try
            xrReader = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Reads terrestrial.xml into the same list that satellites use. Every entry is given position
    ''' 3584, which lets WriteSatellitesNeutrino and WriteTerrestrialNeutrino separate the two kinds
    ''' later by position alone. If the file is missing, nothing is added.
    ''' </summary>
    Public Sub ReadTerrestrialNeutrino(wpath As String)

        Dim wstrSatellite As String = ""

        Dim windSatellite As Integer = 0
        Dim wSatFLag As Integer = 0
        If IO.File.Exists(wpath & "terrestrial.xml") = True Then
            Dim xrReader = New XmlTextReader(wpath & "terrestrial.xml")
            xrReader.WhitespaceHandling = WhitespaceHandling.None
            xrReader.XmlResolver = Nothing

            Try
            While xrReader.EOF = False
                xrReader.Read()
                If xrReader.NodeType = XmlNodeType.EndElement Then Continue While
                If xrReader.Name = "terrestrial" Then
                    wstrSatellite = xrReader.GetAttribute("name")
                    wSatFLag = xrReader.GetAttribute("flags")
                    ' The position is fixed at 3584 whatever the file holds, so every terrestrial
                    ' location in the list shares one position value.
                    windSatellite = 3584
                End If
                ' Satellite-only fields such as symbol_rate are not set on terrestrial records.
                ' The terrestrial writer does not output them.
                If xrReader.Name = "transponder" Then
                    Dim wnewRichiesta As New NeutrinoHD_Satellites
                    wnewRichiesta.frequency = xrReader.GetAttribute("frequency")
                    wnewRichiesta.bandwidth = xrReader.GetAttribute("bandwidth")
                    wnewRichiesta.constellation = xrReader.GetAttribute("constellation")
                    wnewRichiesta.transmission_mode = xrReader.GetAttribute("transmission_mode")
                    wnewRichiesta.code_rate_HP = xrReader.GetAttribute("code_rate_HP")
                    wnewRichiesta.code_rate_LP = xrReader.GetAttribute("code_rate_LP")
                    wnewRichiesta.guard_interval = xrReader.GetAttribute("guard_interval")
                    wnewRichiesta.hierarchy = xrReader.GetAttribute("hierarchy")

                    wnewRichiesta.Name = wstrSatellite
                    wnewRichiesta.flags = wSatFLag
                    wnewRichiesta.position = windSatellite

                    w_tb_NeutrinoHD_Satellites.Add(wnewRichiesta)

                End If

            End While
            Finally
                xrReader.Close()
            End Try
            xrReader = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Reads UBouquets.xml into w_tb_NeutrinoHD_uBouquets, one record per S element, each carrying
    ''' the name and the hidden and locked values of its enclosing Bouquet. A read error closes the
    ''' reader and returns quietly, and the entries added so far stay in the list.
    ''' </summary>
    Public Sub ReaduBouquetsNeutrino(wpath As String)

        Dim xrReader = New XmlTextReader(wpath & "UBouquets.xml")
        Dim wLocked As Integer = 0
        xrReader.WhitespaceHandling = WhitespaceHandling.None
        xrReader.XmlResolver = Nothing
        Dim wPreferitiTV As Integer = -1
        Dim wSatFLag As Integer = -1
        Dim wBouqueName As String = String.Empty
        Dim wValue As Integer = 0
        Try
        While xrReader.EOF = False
            Try
                xrReader.Read()
            Catch _error As Exception
                xrReader.Close()
                Exit Sub
            End Try
            If xrReader.NodeType = XmlNodeType.EndElement Then Continue While
            ' A Bouquet element sets the name and flags used by every following S element, until
            ' the next Bouquet element.
            If xrReader.Name = "Bouquet" Then
                wSatFLag += 1
                wPreferitiTV += 1
                wBouqueName = xrReader.GetAttribute("name")
                ' CInt turns a missing attribute into 0. Non-numeric text throws out of the
                ' method, because only the Read call is wrapped in a Catch.
                wValue = CInt(xrReader.GetAttribute("hidden"))
                wLocked = CInt(xrReader.GetAttribute("locked"))
            End If
            If xrReader.Name = "S" Then
                Dim wnewRichiesta As New NeutrinoHD_uBouquets
                wnewRichiesta.hidden = wValue
                wnewRichiesta.locked = wLocked
                Integer.TryParse(xrReader.GetAttribute("i"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.SID)
                wnewRichiesta.NomeCanale = xrReader.GetAttribute("n")
                ' In bouquet files, t is the transport stream id and on is the network id, both in
                ' hexadecimal. This differs from services.xml, where t is the service type.
                Integer.TryParse(xrReader.GetAttribute("t"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.TID)
                Integer.TryParse(xrReader.GetAttribute("on"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.NID)
                ' The s attribute is decimal and holds the position of the service.
                ' NeutrinoHD_to_Generic joins on this value against the service position.
                wnewRichiesta.idBrodcaster = xrReader.GetAttribute("s")
                wnewRichiesta.frequency = xrReader.GetAttribute("frq")
                wnewRichiesta.lock = xrReader.GetAttribute("l")

                wnewRichiesta.name = wBouqueName
                wnewRichiesta.url = xrReader.GetAttribute("u")
                ' A URL entry is a web TV channel. Setting idBrodcaster to 9999 puts it on the
                ' same position as the generic IPTV channels, and NeutrinoHD_to_Generic then
                ' matches it by URL. A missing u attribute compares equal to an empty string, so
                ' such an entry keeps its read value.
                If wnewRichiesta.url <> "" Then wnewRichiesta.idBrodcaster = 9999

                w_tb_NeutrinoHD_uBouquets.Add(wnewRichiesta)

            End If
        End While
        Finally
            xrReader.Close()
        End Try
        xrReader = Nothing
    End Sub

    ''' <summary>
    ''' Reads Bouquets.xml, the provider bouquets, into w_tb_NeutrinoHD_Bouquets. It follows the
    ''' same pattern as ReaduBouquetsNeutrino, but has no URL handling. A read error also closes the
    ''' reader and returns quietly.
    ''' </summary>
    Public Sub ReadBouquetsNeutrino(wpath As String)

        Dim xrReader = New XmlTextReader(wpath & "Bouquets.xml")
        Dim wLocked As Integer = 0
        xrReader.WhitespaceHandling = WhitespaceHandling.None
        xrReader.XmlResolver = Nothing
        Dim wPreferitiTV As Integer = -1
        Dim wSatFLag As Integer = -1
        Dim wBouqueName As String = String.Empty
        Dim wValue As Integer = 0
        Try
        While xrReader.EOF = False
            Try
                xrReader.Read()
            Catch _error As Exception
                xrReader.Close()
                Exit Sub
            End Try
            If xrReader.NodeType = XmlNodeType.EndElement Then Continue While
            If xrReader.Name = "Bouquet" Then
                wSatFLag += 1
                wPreferitiTV += 1
                wBouqueName = xrReader.GetAttribute("name")
                wValue = CInt(xrReader.GetAttribute("hidden"))
                wLocked = CInt(xrReader.GetAttribute("locked"))
            End If
            If xrReader.Name = "S" Then
                Dim wnewRichiesta As New NeutrinoHD_Bouquets
                wnewRichiesta.hidden = wValue
                wnewRichiesta.locked = wLocked
                Integer.TryParse(xrReader.GetAttribute("i"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.SID)
                wnewRichiesta.NomeCanale = xrReader.GetAttribute("n")
                Integer.TryParse(xrReader.GetAttribute("t"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.TID)
                Integer.TryParse(xrReader.GetAttribute("on"), NumberStyles.HexNumber, CultureInfo.InvariantCulture, wnewRichiesta.NID)
                ' idBrodcaster holds the position. NeutrinoHD_to_Generic joins provider bouquets
                ' to services on SID, TID, NID and this value to find each channel's provider.
                wnewRichiesta.idBrodcaster = xrReader.GetAttribute("s")
                wnewRichiesta.frequency = xrReader.GetAttribute("frq")
                wnewRichiesta.lock = xrReader.GetAttribute("l")

                wnewRichiesta.name = wBouqueName

                w_tb_NeutrinoHD_Bouquets.Add(wnewRichiesta)

            End If
        End While
        Finally
            xrReader.Close()
        End Try
        xrReader = Nothing

    End Sub
    ''' <summary>
    ''' Reads webtv.xml into w_tb_NeutrinoHD_webtv, one record per webtv element. A read error
    ''' closes the reader and returns quietly, keeping the entries added so far.
    ''' </summary>
    Public Sub ReadWebTVNeutrino(wpath As String)

        Dim xrReader = New XmlTextReader(wpath & "webtv.xml")
        xrReader.WhitespaceHandling = WhitespaceHandling.None
        xrReader.XmlResolver = Nothing
        While xrReader.EOF = False
            Try
                xrReader.Read()
            Catch _error As Exception
                xrReader.Close()
                Exit Sub
            End Try
            If xrReader.NodeType = XmlNodeType.EndElement Then Continue While

            ' Only the webtv element name is checked, so an element of that name at any depth
            ' becomes a record.
            If xrReader.Name = "webtv" Then
                Dim wnewRichiesta As New NeutrinoHD_webtv
                wnewRichiesta.title = xrReader.GetAttribute("title")
                wnewRichiesta.urlkey = xrReader.GetAttribute("urlkey")
                wnewRichiesta.url = xrReader.GetAttribute("url")
                wnewRichiesta.description = xrReader.GetAttribute("description")

                w_tb_NeutrinoHD_webtv.Add(wnewRichiesta)

            End If
        End While
        xrReader.Close()
        xrReader = Nothing

    End Sub

    ''' <summary>
    ''' Writes w_tb_NeutrinoHD_Services to services.xml, nesting the flat records back into
    ''' sat/terrestrial, TS and S elements. A new parent element opens only when a value differs
    ''' from the previous record. Records for one position and one transponder must therefore be
    ''' consecutive, or the file gets repeated sections for them.
    ''' </summary>
    Public Sub WriteServicesNeutrino(strFolder As String)


        ' These start at -1, so a first record with ordinary values differs from all of them and
        ' opens both a section and a TS element.
        Dim wpositionOld As Integer = -1
        Dim wNIDOld As Integer = -1
        Dim wTIDOld As Integer = -1
        Dim wfrequencyold As Integer = -1
        Dim wInvOld As Integer = -1
        Dim wSymbolRateOld As Integer = -1
        Dim wFecInnerOld As Integer = -1
        Dim wPolOldd As Integer = -1


        Dim docXml As XmlDocument = New XmlDocument()
        Dim root As XmlElement
        Dim XMLSection As XmlElement = Nothing
        Dim XMLSection2 As XmlElement = Nothing
        Dim commentSection As XmlComment
        Dim docXmlDeclaration As XmlDeclaration
        ' An empty encoding string leaves the encoding attribute out of the declaration.
        docXmlDeclaration = docXml.CreateXmlDeclaration("1.0", "", String.Empty)
        docXml.AppendChild(docXmlDeclaration)
        root = docXml.CreateElement("zapit")
        docXml.AppendChild(root)
        root.SetAttribute("api", "4")

        For Each tb As NeutrinoHD_Services In w_tb_NeutrinoHD_Services

            ' Position 3584 writes a terrestrial element without diseqc or uncommited. Any other
            ' position writes a sat element with both.
            If wpositionOld <> tb.position Then
                If tb.position = 3584 Then
                    XMLSection = docXml.CreateElement("terrestrial")
                    root.AppendChild(XMLSection)
                    XMLSection.SetAttribute("name", tb.nomeSatellite)
                    XMLSection.SetAttribute("position", tb.position)
                Else
                    XMLSection = docXml.CreateElement("sat")
                    root.AppendChild(XMLSection)
                    XMLSection.SetAttribute("name", tb.nomeSatellite)
                    XMLSection.SetAttribute("position", tb.position)
                    XMLSection.SetAttribute("diseqc", tb.diseqc)
                    XMLSection.SetAttribute("uncommited", tb.uncommited)
                End If
                wpositionOld = tb.position
            End If

            ' A new TS element opens when any of these seven values changes. The terrestrial-only
            ' values such as bw and con are not compared. Two consecutive terrestrial records that
            ' differ only in those values therefore share one TS element, which carries the first
            ' record's values.
            If wNIDOld <> tb.NID Or wTIDOld <> tb.TID Or _
                wfrequencyold <> tb.frequency Or wInvOld <> tb.inv Or wSymbolRateOld <> tb.symbol_rate Or _
                wFecInnerOld <> tb.fec_inner Or wPolOldd <> tb.polarization Then

                XMLSection2 = docXml.CreateElement("TS")
                XMLSection.AppendChild(XMLSection2)
                If tb.position = 3584 Then
                    ' {0:x4} pads to four hex digits. For example, TID 68 becomes "0044", which
                    ' ReadServicesNeutrino parses back to 68.
                    XMLSection2.SetAttribute("id", String.Format("{0:x4}", tb.TID).ToLower)
                    XMLSection2.SetAttribute("on", String.Format("{0:x4}", tb.NID).ToLower)
                    XMLSection2.SetAttribute("frq", tb.frequency)
                    XMLSection2.SetAttribute("inv", tb.inv)
                    XMLSection2.SetAttribute("bw", tb.band)
                    XMLSection2.SetAttribute("hp", tb.HP)
                    XMLSection2.SetAttribute("lp", tb.LP)
                    XMLSection2.SetAttribute("con", tb.constellation)
                    XMLSection2.SetAttribute("tm", tb.transMode)
                    XMLSection2.SetAttribute("gi", tb.guard)
                    XMLSection2.SetAttribute("hi", tb.hierarchy)
                    XMLSection2.SetAttribute("sys", tb.system)


                Else

                    XMLSection2.SetAttribute("id", String.Format("{0:x4}", tb.TID).ToLower)
                    XMLSection2.SetAttribute("on", String.Format("{0:x4}", tb.NID).ToLower)
                    XMLSection2.SetAttribute("frq", tb.frequency)
                    XMLSection2.SetAttribute("inv", tb.inv)
                    XMLSection2.SetAttribute("sr", tb.symbol_rate)
                    XMLSection2.SetAttribute("fec", tb.fec_inner)
                    XMLSection2.SetAttribute("pol", tb.polarization)
                    XMLSection2.SetAttribute("mod", tb.modTrasm)
                    XMLSection2.SetAttribute("sys", tb.system)
                End If

                wNIDOld = tb.NID
                wTIDOld = tb.TID
                wfrequencyold = tb.frequency
                wInvOld = tb.inv
                wSymbolRateOld = tb.symbol_rate
                wFecInnerOld = tb.fec_inner
                wPolOldd = tb.polarization
            End If

            ' Each record becomes one S element under the current TS element.
            Dim SNode As XmlElement = docXml.CreateElement("S")
            XMLSection2.AppendChild(SNode)
            SNode.SetAttribute("i", String.Format("{0:x4}", tb.SID).ToLower)
            SNode.SetAttribute("n", tb.NomeCanale)
            ' Hex() adds no padding, so service type 1 is written as "1" and 25 as "19". The
            ' reader accepts both forms.
            SNode.SetAttribute("t", Hex(tb.TipoServ).ToLower)
            ' A PID of -1 means the attribute is left out, while 0 is written as "0000".
            ' Generic_to_NeutrinoHD maps -1 PIDs to 0, so services converted from the generic
            ' lists always carry these attributes.
            If tb.VideoPid > -1 Then SNode.SetAttribute("v", String.Format("{0:x4}", tb.VideoPid).ToLower)
            If tb.AudioPid > -1 Then SNode.SetAttribute("a", String.Format("{0:x4}", tb.AudioPid).ToLower)
            If tb.PCRPid > -1 Then SNode.SetAttribute("p", String.Format("{0:x4}", tb.PCRPid).ToLower)
            If tb.PMTPid > -1 Then SNode.SetAttribute("pmt", String.Format("{0:x4}", tb.PMTPid).ToLower)
            If tb.TXTPid > -1 Then SNode.SetAttribute("tx", String.Format("{0:x4}", tb.TXTPid).ToLower)
            If tb.serv_HD > -1 Then SNode.SetAttribute("vt", Hex(tb.serv_HD).ToLower)
            SNode.SetAttribute("s", tb.serv_free)
            SNode.SetAttribute("num", tb.ch_key)
            SNode.SetAttribute("f", tb.f)


        Next
        ' The comment is inserted before the root element, so it appears between the declaration
        ' and the root element in the saved file.
        commentSection = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        root = docXml.DocumentElement
        docXml.InsertBefore(commentSection, root)


        ' Path.Combine adds a separator when one is needed, so strFolder does not have to end with
        ' one, unlike the paths passed to the Read methods.
        docXml.Save(Path.Combine(strFolder, "services.xml"))

    End Sub


    ''' <summary>
    ''' Writes w_tb_NeutrinoHD_uBouquets to ubouquets.xml. A Bouquet element opens each time the
    ''' name changes from the previous record, and its hidden and locked values come from the first
    ''' record of that run. Records of one bouquet must be consecutive, or the bouquet is written
    ''' more than once.
    ''' </summary>
    Public Sub WriteUBouquetsNeutrino(strFolder As String)
        Dim wBouquetName As String = ""

        Dim docXml As XmlDocument = New XmlDocument()

        Dim docXmlDeclaration As XmlDeclaration = docXml.CreateXmlDeclaration("1.0", "", String.Empty)
        docXml.AppendChild(docXmlDeclaration)

        Dim XMLSectionBouquet As XmlElement = Nothing
        Dim XMLSectionService As XmlElement = Nothing

        Dim root As XmlElement = docXml.CreateElement("zapit")
        docXml.AppendChild(root)
        root.SetAttribute("api", "4")

        For Each tb As NeutrinoHD_uBouquets In w_tb_NeutrinoHD_uBouquets
            If tb.name <> wBouquetName Then
                XMLSectionBouquet = docXml.CreateElement("Bouquet")
                root.AppendChild(XMLSectionBouquet)
                XMLSectionBouquet.SetAttribute("name", tb.name)
                XMLSectionBouquet.SetAttribute("hidden", tb.hidden.ToString)
                XMLSectionBouquet.SetAttribute("locked", tb.locked.ToString)
                wBouquetName = tb.name
            End If

            XMLSectionService = docXml.CreateElement("S")
            XMLSectionBouquet.AppendChild(XMLSectionService)
            ' Records without a URL are written with all their tuning attributes. URL records get
            ' only u and n, which matches the two shapes that ReaduBouquetsNeutrino reads.
            If tb.url = "" Then
                XMLSectionService.SetAttribute("i", String.Format("{0:x4}", tb.SID).ToLower)
                XMLSectionService.SetAttribute("n", tb.NomeCanale)
                ' In bouquet files, TID and NID are padded four-digit hex, while s and frq are
                ' written in decimal.
                XMLSectionService.SetAttribute("t", String.Format("{0:x4}", tb.TID).ToLower)
                XMLSectionService.SetAttribute("on", String.Format("{0:x4}", tb.NID).ToLower)
                XMLSectionService.SetAttribute("s", tb.idBrodcaster)
                XMLSectionService.SetAttribute("frq", tb.frequency)
                XMLSectionService.SetAttribute("l", tb.lock)
            Else
                XMLSectionService.SetAttribute("u", tb.url)
                XMLSectionService.SetAttribute("n", tb.NomeCanale)
            End If

        Next
        Dim commentSection As XmlComment = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        Dim Root_ As XmlElement = docXml.DocumentElement
        docXml.InsertBefore(commentSection, Root_)


        docXml.Save(Path.Combine(strFolder, "ubouquets.xml"))

    End Sub


    ''' <summary>
    ''' Writes w_tb_NeutrinoHD_Bouquets to bouquets.xml with the same name-change grouping as
    ''' WriteUBouquetsNeutrino, but with no URL form.
    ''' </summary>
    Public Sub WriteBouquetsNeutrino(strFolder As String)
        Dim wBouquetName As String = ""

        Dim docXml As XmlDocument = New XmlDocument()

        Dim docXmlDeclaration As XmlDeclaration = docXml.CreateXmlDeclaration("1.0", "", String.Empty)
        docXml.AppendChild(docXmlDeclaration)

        Dim XMLSectionBouquet As XmlElement = Nothing
        Dim XMLSectionService As XmlElement = Nothing

        Dim root As XmlElement = docXml.CreateElement("zapit")
        docXml.AppendChild(root)
        root.SetAttribute("api", "4")

        For Each tb As NeutrinoHD_Bouquets In w_tb_NeutrinoHD_Bouquets
            ' Generic_to_NeutrinoHD sorts by position and then provider, so each bouquet name
            ' arrives as one consecutive run.
            If tb.name <> wBouquetName Then
                XMLSectionBouquet = docXml.CreateElement("Bouquet")
                root.AppendChild(XMLSectionBouquet)
                XMLSectionBouquet.SetAttribute("name", tb.name)
                XMLSectionBouquet.SetAttribute("hidden", tb.hidden.ToString)
                XMLSectionBouquet.SetAttribute("locked", tb.locked.ToString)
                wBouquetName = tb.name
            End If

            XMLSectionService = docXml.CreateElement("S")
            XMLSectionBouquet.AppendChild(XMLSectionService)
            XMLSectionService.SetAttribute("i", String.Format("{0:x4}", tb.SID).ToLower)
            XMLSectionService.SetAttribute("n", tb.NomeCanale)
            XMLSectionService.SetAttribute("t", String.Format("{0:x4}", tb.TID).ToLower)
            XMLSectionService.SetAttribute("on", String.Format("{0:x4}", tb.NID).ToLower)
            XMLSectionService.SetAttribute("s", tb.idBrodcaster)
            XMLSectionService.SetAttribute("frq", tb.frequency)
            XMLSectionService.SetAttribute("l", tb.lock)
        Next
        Dim commentSection As XmlComment = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        Dim Root_ As XmlElement = docXml.DocumentElement
        docXml.InsertBefore(commentSection, Root_)


        docXml.Save(Path.Combine(strFolder, "bouquets.xml"))

    End Sub

    ''' <summary>
    ''' Writes every non-terrestrial record of w_tb_NeutrinoHD_Satellites to satellites.xml. A sat
    ''' element opens each time the position changes from the previous record.
    ''' </summary>
    Public Sub WriteSatellitesNeutrino(strFolder As String)

        Dim docXml As XmlDocument
        Dim dkl As XmlDeclaration
        Dim Root As XmlElement
        Dim XMLSection As XmlElement
        Dim XMLSection2 As XmlElement

        ' -99999 differs from any position in practice, so the first record always opens a sat
        ' element.
        Dim wposition As Integer = -99999

        docXml = New XmlDocument

        ' The declaration names iso-8859-1 as the encoding, and XmlDocument.Save writes the file
        ' in that encoding.
        dkl = docXml.CreateXmlDeclaration("1.0", "iso-8859-1", String.Empty)
        docXml.AppendChild(dkl)

        Root = docXml.CreateElement("satellites")
        docXml.AppendChild(Root)

        '###########################################################################
        '# SATELLITES/CABLES
        '###########################################################################


        XMLSection = Nothing
        ' Records at 3584 are terrestrial and are left to WriteTerrestrialNeutrino. The filter
        ' keeps list order, so records of one position must already be consecutive.
        For Each tb As NeutrinoHD_Satellites In w_tb_NeutrinoHD_Satellites.Where(Function(tb1) tb1.position <> 3584)
            If tb.position <> wposition Then
                XMLSection = docXml.CreateElement("sat")
                Root.AppendChild(XMLSection)
                XMLSection.SetAttribute("name", tb.Name)
                XMLSection.SetAttribute("flags", tb.flags.ToString)
                XMLSection.SetAttribute("position", tb.position.ToString)
                wposition = tb.position
            End If
            ' Terrestrial-only fields are not written here, only the satellite transponder
            ' attributes.
            XMLSection2 = docXml.CreateElement("transponder")
            XMLSection.AppendChild(XMLSection2)
            XMLSection2.SetAttribute("frequency", tb.frequency.ToString)
            XMLSection2.SetAttribute("symbol_rate", tb.symbol_rate.ToString)
            XMLSection2.SetAttribute("polarization", tb.polarization.ToString)
            XMLSection2.SetAttribute("fec_inner", tb.fec_inner.ToString)
            XMLSection2.SetAttribute("modulation", tb.modulation.ToString)
            XMLSection2.SetAttribute("system", tb.system.ToString)

        Next tb

        Dim Comment_ As XmlComment
        Comment_ = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        Dim Root_ As XmlElement
        Root_ = docXml.DocumentElement
        docXml.InsertBefore(Comment_, Root_)
        docXml.Save(Path.Combine(strFolder, "satellites.xml"))
    End Sub

    ''' <summary>
    ''' Writes the records at position 3584 to terrestrial.xml. Every selected record shares that
    ''' position, so only one terrestrial element is written. It is named and flagged after the
    ''' first record, and every transponder goes under it.
    ''' </summary>
    Public Sub WriteTerrestrialNeutrino(strFolder As String)

        Dim docXml As XmlDocument
        Dim dkl As XmlDeclaration
        Dim Root As XmlElement
        Dim XMLSection As XmlElement
        Dim XMLSection2 As XmlElement

        Dim wposition As Integer = -99999

        docXml = New XmlDocument

        dkl = docXml.CreateXmlDeclaration("1.0", "iso-8859-1", String.Empty)
        docXml.AppendChild(dkl)

        ' The root element here is locations, while satellites.xml uses satellites as its root.
        Root = docXml.CreateElement("locations")
        docXml.AppendChild(Root)


        XMLSection = Nothing
        For Each tb As NeutrinoHD_Satellites In w_tb_NeutrinoHD_Satellites.Where(Function(tb1) tb1.position = 3584)
            If tb.position <> wposition Then
                XMLSection = docXml.CreateElement("terrestrial")
                Root.AppendChild(XMLSection)
                XMLSection.SetAttribute("name", tb.Name)
                XMLSection.SetAttribute("flags", tb.flags.ToString)
                wposition = tb.position
            End If
            ' Each transponder writes only the DVB-T attributes. Frequency is the only one shared
            ' with the satellite form.
            XMLSection2 = docXml.CreateElement("transponder")
            XMLSection.AppendChild(XMLSection2)
            XMLSection2.SetAttribute("frequency", tb.frequency.ToString)
            XMLSection2.SetAttribute("bandwidth", tb.bandwidth.ToString)
            XMLSection2.SetAttribute("constellation", tb.constellation.ToString)
            XMLSection2.SetAttribute("transmission_mode", tb.transmission_mode.ToString)
            XMLSection2.SetAttribute("code_rate_HP", tb.code_rate_HP.ToString)
            XMLSection2.SetAttribute("code_rate_LP", tb.code_rate_LP.ToString)
            XMLSection2.SetAttribute("guard_interval", tb.guard_interval.ToString)
            XMLSection2.SetAttribute("hierarchy", tb.hierarchy.ToString)
        Next tb

        Dim Comment_ As XmlComment
        Comment_ = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        Dim Root_ As XmlElement
        Root_ = docXml.DocumentElement
        docXml.InsertBefore(Comment_, Root_)
        docXml.Save(Path.Combine(strFolder, "terrestrial.xml"))
    End Sub


    ''' <summary>
    ''' Writes w_tb_NeutrinoHD_webtv to webtv.xml, one webtv element per record, in list order.
    ''' </summary>
    Public Sub WriteWebTVNeutrino(strFolder As String)
        Dim docXml As XmlDocument
        Dim dkl As XmlDeclaration
        Dim Root As XmlElement
        Dim XMLSection As XmlElement

        docXml = New XmlDocument

        dkl = docXml.CreateXmlDeclaration("1.0", "", String.Empty)
        docXml.AppendChild(dkl)

        Root = docXml.CreateElement("webtvs")
        docXml.AppendChild(Root)

        For Each tb As NeutrinoHD_webtv In w_tb_NeutrinoHD_webtv
            XMLSection = docXml.CreateElement("webtv")
            Root.AppendChild(XMLSection)
            XMLSection.SetAttribute("title", tb.title)
            XMLSection.SetAttribute("urlkey", tb.urlkey.ToString)
            XMLSection.SetAttribute("url", tb.url)
            XMLSection.SetAttribute("description", tb.description)
            ' type is always written as "0" and is not read back by ReadWebTVNeutrino.
            XMLSection.SetAttribute("type", "0")
        Next

        Dim Comment_ As XmlComment
        Comment_ = docXml.CreateComment("generated with eSettings+   by IxvoVo")
        Dim Root_ As XmlElement
        Root_ = docXml.DocumentElement
        docXml.InsertBefore(Comment_, Root_)
        docXml.Save(Path.Combine(strFolder, "webtv.xml"))

    End Sub

    ''' <summary>
    ''' Builds the generic satellite, channel and favorite lists from the w_tb_NeutrinoHD lists,
    ''' clearing each generic list first. It works in three passes: transponders come from the
    ''' services, channels from services joined to provider bouquets plus the web TV entries, and
    ''' favorites from user bouquets joined to the new channels. Lookup tables are searched with
    ''' First, so a code missing from a table throws. The function returns True whenever it
    ''' completes.
    ''' </summary>
    Public Function NeutrinoHD_to_Generic() As Boolean
        Dim wIndex As Integer

        w_tb_ListaSatelliti.Clear()
        Dim wCountSatelliti As Integer = 0
        Dim wPositionOld As Integer = -1
        Dim wfrequencyOld As Integer = -1
        Dim wTID As Integer = -1
        Dim wNID As Integer = -1


        ' Sorting by position, frequency, TID and NID puts equal transponders next to each other.
        ' The change test below then emits one satellite record per distinct combination of the
        ' four values, with ids counting up from 0.
        For Each tb_NeutrinoHD As NeutrinoHD_Services In w_tb_NeutrinoHD_Services.OrderBy(Function(tb1) tb1.position).ThenBy(Function(tb1) tb1.frequency).ThenBy(Function(tb1) tb1.TID).ThenBy(Function(tb1) tb1.NID)
            If tb_NeutrinoHD.position <> wPositionOld Or tb_NeutrinoHD.frequency <> wfrequencyOld Or tb_NeutrinoHD.TID <> wTID Or tb_NeutrinoHD.NID <> wNID Then
                Dim n_record As New ListaSatelliti
                n_record.id = wCountSatelliti
                n_record.SatName = tb_NeutrinoHD.nomeSatellite
                ' Flags and LNB settings are fixed values for every record, because services.xml
                ' carries no LNB data.
                n_record.flags = 9
                ' Terrestrial position 3584 becomes 8888 in the generic lists.
                ' Generic_to_NeutrinoHD maps it back the other way.
                n_record.position = If(tb_NeutrinoHD.position <> 3584, tb_NeutrinoHD.position, 8888)

                n_record.frequency = tb_NeutrinoHD.frequency
                n_record.symbol_rate = tb_NeutrinoHD.symbol_rate
                n_record.lnb_power = 0
                n_record.lnb_type = "Universal"
                n_record.toneburst = False
                n_record.k22 = False
                n_record.v12 = True
                n_record.lnb_low = 9750
                n_record.lnb_high = 10600
                n_record.TID = tb_NeutrinoHD.TID
                n_record.NID = tb_NeutrinoHD.NID
                If tb_NeutrinoHD.position <> 3584 Then
                    n_record.inversion = "AUTO"
                    n_record.pilot = String.Empty
                    n_record.rolloff = String.Empty
                    n_record.polarization = wtb_NeutrinoHD_pol.First(Function(f) f.key = tb_NeutrinoHD.polarization).Descrizione
                    ' fec_inner ranges decide the system. Below 10 means DVB-S with QPSK, 10 to 18
                    ' means DVB-S2 with QPSK, and 19 and above means DVB-S2 with 8PSK. For
                    ' example, 13 gives DVB-S2 and QPSK. Generic_to_NeutrinoHD uses the same
                    ' ranges in reverse.
                    If tb_NeutrinoHD.fec_inner < 10 Then
                        n_record.fec_inner = wtb_NeutrinoHD_FEC.First(Function(f) f.key = tb_NeutrinoHD.fec_inner).Descrizione
                        n_record.system = "DVB-S"
                        n_record.modulation = "QPSK"
                    ElseIf tb_NeutrinoHD.fec_inner < 19 Then
                        n_record.fec_inner = wtb_NeutrinoHD_FEC.First(Function(f) f.key = tb_NeutrinoHD.fec_inner).Descrizione
                        n_record.system = "DVB-S2"
                        n_record.modulation = "QPSK"
                    Else
                        n_record.fec_inner = wtb_NeutrinoHD_FEC.First(Function(f) f.key = tb_NeutrinoHD.fec_inner).Descrizione
                        n_record.system = "DVB-S2"
                        n_record.modulation = "8PSK"
                    End If
                Else
                    ' Terrestrial transponders take their DVB-T settings from the lookup tables.
                    ' The satellite-only fields are left unset.
                    n_record.BandWidth = wtb_NeutrinoHD_BandWidth.First(Function(f) f.key = tb_NeutrinoHD.band).Descrizione
                    n_record.CodeRateHP = wtb_NeutrinoHD_CodeRateHP.First(Function(f) f.key = tb_NeutrinoHD.HP).Descrizione
                    n_record.CodeRateLP = wtb_NeutrinoHD_CodeRateLP.First(Function(f) f.key = tb_NeutrinoHD.LP).Descrizione
                    n_record.TrasmissionMode = wtb_NeutrinoHD_TrasmissionMode.First(Function(f) f.key = tb_NeutrinoHD.transMode).Descrizione
                    n_record.GuardInterval = wtb_NeutrinoHD_GuardInterval.First(Function(f) f.key = tb_NeutrinoHD.guard).Descrizione
                    n_record.HierarchyInformation = wtb_NeutrinoHD_HierarchyInfo.First(Function(f) f.key = tb_NeutrinoHD.hierarchy).Descrizione
                    n_record.MODD = 2
                    n_record.TpFTAflag = 0
                End If

                w_tb_ListaSatelliti.Add(n_record)
                wCountSatelliti += 1

                wPositionOld = tb_NeutrinoHD.position
                wfrequencyOld = tb_NeutrinoHD.frequency
                wTID = tb_NeutrinoHD.TID
                wNID = tb_NeutrinoHD.NID

            End If
        Next tb_NeutrinoHD
        ' One IPTV pseudo-satellite with position 9999 is added when there are web TV entries. Its
        ' id follows the last transponder id.
        If w_tb_NeutrinoHD_webtv.Count > 0 Then
            Dim n_record As New ListaSatelliti
            n_record.id = wCountSatelliti
            n_record.SatName = "IPTV"
            n_record.position = 9999
            n_record.TID = -1
            n_record.NID = -1
            w_tb_ListaSatelliti.Add(n_record)

        End If


        ' Channel ids start at 1. Broadcast channels come first, and web TV channels continue the
        ' same count.
        w_tb_ListaCanaliGenerali.Clear()
        Dim wCountCanale As Integer = 1

        Dim q = From tb1 In w_tb_NeutrinoHD_Services
                Group Join tb2 In w_tb_NeutrinoHD_Bouquets
                On tb1.SID Equals tb2.SID And
                   tb1.TID Equals tb2.TID And
                   tb1.NID Equals tb2.NID And
                   tb1.position Equals tb2.idBrodcaster
                Into tbList = Group
                Distinct
        ' Take(1) keeps one channel per service even when several provider bouquets hold it. The
        ' first matching bouquet supplies the provider name and the lock flag. With no match, the
        ' provider is empty and the lock is False. The "[19.2E] " prefix that Generic_to_NeutrinoHD
        ' puts before the provider is left out of the name.
        Dim q2 = From c In q
                 From tb3 In c.tbList.DefaultIfEmpty.Take(1)
                 Select tb_ch = c.tb1, providerName = If(tb3 Is Nothing, "", System.Text.RegularExpressions.Regex.Replace(tb3.name, "^\[[^\]]*\] ", "")), lock = If(tb3 Is Nothing, False, tb3.lock)

        For Each tb2 In q2
            Dim n_record As New ListaCanali
            n_record.id = wCountCanale
            n_record.typeCanale = 0
            ' Service types 2, 7 and 10 are treated as radio (typeCanale 1). Any other type counts
            ' as TV.
            If tb2.tb_ch.TipoServ = 2 Or tb2.tb_ch.TipoServ = 7 Or tb2.tb_ch.TipoServ = 10 Then
                n_record.typeCanale = 1
            End If
            n_record.NomeCanale = tb2.tb_ch.NomeCanale
            n_record.Provider = tb2.providerName
            n_record.NomeSatellite = tb2.tb_ch.nomeSatellite
            n_record.TID = tb2.tb_ch.TID
            n_record.NID = tb2.tb_ch.NID
            n_record.SID = tb2.tb_ch.SID
            n_record.frequency = tb2.tb_ch.frequency
            n_record.SymRate = tb2.tb_ch.symbol_rate
            ' Polarization and FEC are looked up for terrestrial channels too. Their values are 0
            ' when read from a terrestrial TS, so key 0 must exist in both tables or First throws.
            n_record.Polarization = wtb_NeutrinoHD_pol.First(Function(f) f.key = tb2.tb_ch.polarization).Descrizione
            n_record.FEC = wtb_NeutrinoHD_FEC.First(Function(f) f.key = tb2.tb_ch.fec_inner).Descrizione

            ' 8888 selects the DVB-T fields and any other position selects the DVB-S fields. The
            ' satellite branch uses the same fec_inner ranges as the transponder pass.
            n_record.satPos = If(tb2.tb_ch.position <> 3584, tb2.tb_ch.position, 8888)
            If n_record.satPos = 8888 Then
                n_record.BandWidth = wtb_NeutrinoHD_BandWidth.First(Function(f) f.key = tb2.tb_ch.band).Descrizione
                n_record.CodeRateHP = wtb_NeutrinoHD_CodeRateHP.First(Function(f) f.key = tb2.tb_ch.HP).Descrizione
                n_record.CodeRateLP = wtb_NeutrinoHD_CodeRateLP.First(Function(f) f.key = tb2.tb_ch.LP).Descrizione
                n_record.Modulation = wtb_NeutrinoHD_Modulazione.First(Function(f) f.key = tb2.tb_ch.constellation).Descrizione
                n_record.TrasmissionMode = wtb_NeutrinoHD_TrasmissionMode.First(Function(f) f.key = tb2.tb_ch.transMode).Descrizione
                n_record.GuardInterval = wtb_NeutrinoHD_GuardInterval.First(Function(f) f.key = tb2.tb_ch.guard).Descrizione
                n_record.HierarchyInformation = wtb_NeutrinoHD_HierarchyInfo.First(Function(f) f.key = tb2.tb_ch.hierarchy).Descrizione
                n_record.StandardTrasm = wtb_NeutrinoHD_StandardTrasm.First(Function(f) f.key = tb2.tb_ch.system).Descrizione
                n_record.MODD = -1
                n_record.TpFTAflag = ""
            Else
                n_record.Inversion = wtb_NeutrinoHD_Inversion.First(Function(f) f.key = tb2.tb_ch.inv).Descrizione
                n_record.TrasponderFlag = 0
                n_record.RollOff = ""
                n_record.pilot = ""
                If tb2.tb_ch.fec_inner < 10 Then
                    n_record.StandardTrasm = "DVB-S"
                    n_record.Modulation = "QPSK"
                ElseIf tb2.tb_ch.fec_inner < 19 Then
                    n_record.StandardTrasm = "DVB-S2"
                    n_record.Modulation = "QPSK"
                Else
                    n_record.StandardTrasm = "DVB-S2"
                    n_record.Modulation = "8PSK"
                End If
            End If
            ' The namespace is computed from the already-mapped position, so terrestrial channels
            ' pass 8888, not 3584.
            n_record.NameSpaces = CalculateNamespace(n_record.satPos, n_record.frequency, n_record.NID, n_record.TID)
            n_record.VPID = tb2.tb_ch.VideoPid
            n_record.PCRPID = tb2.tb_ch.PCRPid
            n_record.AC3PID = -1
            n_record.PMTPID = tb2.tb_ch.PMTPid
            n_record.VType = ""
            n_record.AudioChannel = -1
            n_record.AC3Delay = -1
            n_record.PCMDelay = -1
            n_record.SubtitlePD = -1
            n_record.TeletextPID = tb2.tb_ch.TXTPid
            n_record.SFlags = 0
            n_record.ServiceNumber = 0
            n_record.Servicetype = tb2.tb_ch.TipoServ

            n_record.Audio_num = 1
            ' Audio is stored as a semicolon-terminated list holding one PID. For example, PID 512
            ' becomes "512;". Generic_to_NeutrinoHD reads the first item back.
            n_record.Audio_pid = tb2.tb_ch.AudioPid.ToString & ";"
            n_record.Audio_type = ";"
            n_record.Audio_Lang = ";"

            ' Only the value 1 counts as true for HD and for criptato. Any other value gives
            ' False.
            n_record.HD = If(tb2.tb_ch.serv_HD = 1, True, False)
            n_record.criptato = If(tb2.tb_ch.serv_free = 1, True, False)
            n_record.blocked = False
            n_record.lock = tb2.lock
            n_record.newServ = False
            n_record.radio = If(n_record.typeCanale = 1, True, False)
            n_record.skip = False

            ' tunerA is True only for terrestrial channels. tunerB is True for satPos 8888 or
            ' higher, so a satellite at 192 gets False for both, and a terrestrial channel gets
            ' True for both.
            n_record.tunerA = If(n_record.satPos = 8888, True, False)
            n_record.tunerB = If(n_record.satPos < 8888, False, True)
            ' TV is the opposite of radio.
            n_record.TV = CBool(If(n_record.typeCanale = 0, 1, 0))
            n_record.bNoSDT = False
            n_record.bNoPMT = False
            w_tb_ListaCanaliGenerali.Add(n_record)
            wCountCanale += 1
        Next tb2

        wIndex = 0
        ' Each web TV entry becomes a channel at position 9999 with namespace "00000000". Its
        ' urlkey is used as the SID.
        For Each tb_NeutrinoHD_net In w_tb_NeutrinoHD_webtv
            Dim n_record As New ListaCanali
            wIndex += 1
            n_record.id = wCountCanale
            n_record.url = tb_NeutrinoHD_net.url
            n_record.IPTV = True
            n_record.satPos = 9999
            n_record.SID = tb_NeutrinoHD_net.urlkey
            n_record.NameSpaces = "00000000"
            n_record.NomeSatellite = "IPTV"
            n_record.typeCanale = 0
            n_record.radio = False
            n_record.TV = False
            n_record.NomeCanale = tb_NeutrinoHD_net.title
            n_record.Servicetype = 0
            w_tb_ListaCanaliGenerali.Add(n_record)
            wCountCanale += 1
        Next tb_NeutrinoHD_net

        ' wProvider holds the previous bouquet name, so a header record is emitted each time the
        ' name changes.
        Dim wProvider As String = ""
        Dim wCountFavoriteS As Integer = -1
        Dim wCountFavoriteC As Integer = -1

        w_tb_ListaPreferiti.Clear()
        ' User-bouquet entries are matched to channels on SID, TID, NID, mapped position and
        ' channel name. Without Take(1), an entry that matches several channels yields one
        ' favorite for each.
        Dim q3 = From tb1 In w_tb_NeutrinoHD_uBouquets
                 Group Join tb2 In w_tb_ListaCanaliGenerali
                 On tb1.SID Equals tb2.SID And
                    tb1.TID Equals tb2.TID And
                    tb1.NID Equals tb2.NID And
                    If(tb1.idBrodcaster <> 3584, tb1.idBrodcaster, 8888) Equals tb2.satPos And
                    tb1.NomeCanale Equals tb2.NomeCanale
                 Into tbList = Group
                 Distinct
        Dim q4 = From c In q3
                 From tb3 In c.tbList.DefaultIfEmpty
                 Select tb_pr = c.tb1, tb_ch = tb3
        For Each tb4 In q4

            ' Each bouquet header advances both counters. Its channel fields are -1 or empty. For
            ' example, bouquet A with two channels followed by B with one gives A a header with
            ' IDBouquet 0 and IDPreferiti 0, items 1 and 2, then B a header with IDBouquet 1 and
            ' IDPreferiti 3, and item 4.
            If tb4.tb_pr.name <> wProvider Then

                Dim n_recordP As New ListaPreferiti
                wCountFavoriteS += 1
                wCountFavoriteC += 1
                n_recordP.IDBouquet = wCountFavoriteS
                n_recordP.IDPreferiti = wCountFavoriteC
                n_recordP.idChannel = -1
                n_recordP.satPos = -1
                n_recordP.NomeSatellite = -1
                n_recordP.BouquetName = tb4.tb_pr.name
                n_recordP.CanaleName = ""
                n_recordP.TypeBouquet = 0
                n_recordP.SID = -1
                n_recordP.FavoriteType = -1

                wProvider = tb4.tb_pr.name
                w_tb_ListaPreferiti.Add(n_recordP)

            End If
            ' Entries with no matching channel are kept only when they are URL entries whose URL
            ' belongs to a web TV channel. Every other unmatched entry is dropped silently.
            If tb4.tb_ch Is Nothing Then

                If tb4.tb_pr.idBrodcaster = 9999 AndAlso w_tb_ListaCanaliGenerali.Exists(Function(f) f.url = tb4.tb_pr.url) Then
                    Dim n_recordP As New ListaPreferiti
                    wCountFavoriteC += 1
                    n_recordP.IDBouquet = wCountFavoriteS
                    n_recordP.IDPreferiti = wCountFavoriteC
                    ' A URL entry with no web TV channel of the same URL is skipped by the test
                    ' above, so Find always returns a channel here.
                    n_recordP.idChannel = w_tb_ListaCanaliGenerali.Find(Function(f) f.url = tb4.tb_pr.url).id
                    n_recordP.satPos = 9999
                    n_recordP.NomeSatellite = "IPTV"
                    n_recordP.BouquetName = tb4.tb_pr.name
                    n_recordP.CanaleName = tb4.tb_pr.NomeCanale
                    n_recordP.TypeBouquet = 0
                    n_recordP.SID = tb4.tb_pr.SID
                    ' FavoriteType 4097 marks URL favorites and 1 marks broadcast favorites.
                    ' Headers use -1.
                    n_recordP.FavoriteType = 4097
                    w_tb_ListaPreferiti.Add(n_recordP)
                End If
            Else

                ' Matched entries take their channel id, position and name from the generic
                ' channel, not from the bouquet entry.
                Dim n_recordP As New ListaPreferiti
                wCountFavoriteC += 1
                n_recordP.IDBouquet = wCountFavoriteS
                n_recordP.IDPreferiti = wCountFavoriteC
                n_recordP.idChannel = tb4.tb_ch.id
                n_recordP.satPos = tb4.tb_ch.satPos
                n_recordP.NomeSatellite = tb4.tb_ch.NomeSatellite
                n_recordP.BouquetName = tb4.tb_pr.name
                n_recordP.CanaleName = tb4.tb_ch.NomeCanale
                n_recordP.TypeBouquet = 0
                n_recordP.SID = tb4.tb_ch.SID
                n_recordP.FavoriteType = 1
                w_tb_ListaPreferiti.Add(n_recordP)

            End If
        Next tb4


        Return True
    End Function


    ''' <summary>
    ''' Fills the w_tb_NeutrinoHD lists from the generic lists, appending without clearing them. Web
    ''' TV channels at position 9999 are kept out of satellites, provider bouquets and services, and
    ''' go only to the web TV list. Codes missing from a lookup table fall back to fixed defaults
    ''' rather than throwing. The function returns True whenever it completes.
    ''' </summary>
    Public Function Generic_to_NeutrinoHD() As Boolean
        ' wRecord is typed Object, so .key is resolved late-bound at run time. This lets one
        ' variable serve every lookup table.
        Dim wRecord As Object

        '*******************************************************************
        ' SATELLITI
        '*******************************************************************

        For Each tb2 As ListaSatelliti In w_tb_ListaSatelliti.Where(Function(tb1) tb1.position <> 9999).OrderBy(Function(tb1) tb1.position).ThenBy(Function(tb1) tb1.frequency)

            ' Transponders are taken sorted by position and then frequency. This makes each
            ' position one consecutive run for the satellite and terrestrial writers.
            Dim n_record As New NeutrinoHD_Satellites

            n_record.Name = tb2.SatName
            ' Terrestrial records get flags 5 and position 3584, which puts them on the
            ' terrestrial.xml side of the list. Satellites get flags 0.
            n_record.flags = If(tb2.position = 8888, 5, 0)
            n_record.position = If(tb2.position <> 8888, tb2.position, 3584)
            n_record.frequency = tb2.frequency
            n_record.symbol_rate = tb2.symbol_rate
            If tb2.position <> 8888 Then
                ' The FEC text is searched only within the key range that matches the system and
                ' modulation, mirroring the ranges used by NeutrinoHD_to_Generic. For example,
                ' DVB-S2 with QPSK searches keys 10 to 18. If nothing is found, the value becomes
                ' 0.
                If tb2.system = "DVB-S" Then
                    wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.fec_inner And f.key < 10)
                    n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
                ElseIf tb2.modulation = "QPSK" Then
                    wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.fec_inner And f.key > 9 And f.key < 19)
                    n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
                Else
                    wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.fec_inner And f.key > 18)
                    n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
                End If
                wRecord = wtb_NeutrinoHD_pol.FirstOrDefault(Function(f) f.Descrizione = tb2.polarization)
                n_record.polarization = If(wRecord Is Nothing, 0, wRecord.key)
                wRecord = wtb_NeutrinoHD_StandardTrasm.FirstOrDefault(Function(f) f.Descrizione = tb2.system)
                n_record.system = If(wRecord Is Nothing, 0, wRecord.key)

                wRecord = wtb_NeutrinoHD_Modulazione.FirstOrDefault(Function(f) f.Descrizione = tb2.modulation)
                ' An unknown modulation becomes 6, and a table key of -1 becomes 1.
                n_record.modulation = If(wRecord Is Nothing, 6, If(wRecord.key = -1, 1, wRecord.key))

            Else
                ' Unknown DVB-T texts fall back to fixed codes: bandwidth 3, code rates 9, guard
                ' 4, hierarchy 0 and transmission mode 2.
                wRecord = wtb_NeutrinoHD_BandWidth.FirstOrDefault(Function(f) f.Descrizione = tb2.BandWidth)
                n_record.bandwidth = If(wRecord Is Nothing, 3, wRecord.key)
                wRecord = wtb_NeutrinoHD_CodeRateHP.FirstOrDefault(Function(f) f.Descrizione = tb2.CodeRateHP)
                n_record.code_rate_HP = If(wRecord Is Nothing, 9, wRecord.key)
                wRecord = wtb_NeutrinoHD_CodeRateLP.FirstOrDefault(Function(f) f.Descrizione = tb2.CodeRateLP)
                n_record.code_rate_LP = If(wRecord Is Nothing, 9, wRecord.key)
                wRecord = wtb_NeutrinoHD_GuardInterval.FirstOrDefault(Function(f) f.Descrizione = tb2.GuardInterval)
                n_record.guard_interval = If(wRecord Is Nothing, 4, wRecord.key)
                wRecord = wtb_NeutrinoHD_HierarchyInfo.FirstOrDefault(Function(f) f.Descrizione = tb2.HierarchyInformation)
                n_record.hierarchy = If(wRecord Is Nothing, 0, wRecord.key)
                wRecord = wtb_NeutrinoHD_TrasmissionMode.FirstOrDefault(Function(f) f.Descrizione = tb2.TrasmissionMode)
                n_record.transmission_mode = If(wRecord Is Nothing, 2, wRecord.key)


            End If
            w_tb_NeutrinoHD_Satellites.Add(n_record)
        Next

        '*******************************************************************
        ' BOUQUET ( USER DEFINED )
        '*******************************************************************

        Dim q7 = From tb1 In w_tb_ListaPreferiti
                 Group Join tb2 In w_tb_ListaCanaliGenerali
                 On tb1.idChannel Equals tb2.id
                 Into tbList = Group
                 Distinct
        ' Take(1) keeps one channel per favorite even when several channels share its id.
        Dim q8 = From c In q7
                 From tb3 In c.tbList.DefaultIfEmpty.Take(1)
                 Select tb_pref = c.tb1, tb_ch = tb3

        For Each tb In q8

            ' Bouquet header rows have idChannel -1 and are skipped. The bouquet name comes back
            ' from each item's BouquetName.
            If tb.tb_pref.idChannel <> -1 Then

                Dim n_record As New NeutrinoHD_uBouquets
                n_record.name = tb.tb_pref.BouquetName
                n_record.hidden = 0
                n_record.locked = 0

                n_record.SID = tb.tb_pref.SID
                n_record.NomeCanale = tb.tb_pref.CanaleName
                ' A TID or NID of -1 in the generic list is stored as 0.
                n_record.TID = If(tb.tb_ch.TID = -1, 0, tb.tb_ch.TID)
                n_record.NID = If(tb.tb_ch.NID = -1, 0, tb.tb_ch.NID)
                ' idBrodcaster takes the position, with 8888 mapped back to 3584. Web TV favorites
                ' keep 9999.
                n_record.idBrodcaster = If(tb.tb_pref.satPos <> 8888, tb.tb_pref.satPos, 3584)
                wCampoSingle = tb.tb_ch.frequency
                ' Frequency is divided by 100 for terrestrial channels and by 1000 for satellites,
                ' then truncated. For example, 11766000 on a satellite becomes 11766.
                n_record.frequency = If(tb.tb_pref.satPos = 8888, Math.Truncate(wCampoSingle / 100), Math.Truncate(wCampoSingle / 1000))
                n_record.lock = If(tb.tb_ch.lock, 1, 0)
                ' A channel with a URL makes WriteUBouquetsNeutrino write this entry in the u/n
                ' form.
                n_record.url = tb.tb_ch.url

                w_tb_NeutrinoHD_uBouquets.Add(n_record)

            End If
        Next tb

        '*******************************************************************
        ' BOUQUET ( PROVIDERS )
        '*******************************************************************

        Dim wSatPrefix As String
        ' Sorting by position and then provider keeps every bouquet name in one consecutive run,
        ' which WriteBouquetsNeutrino needs.
        For Each tb2 As ListaCanali In w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.satPos <> 9999).OrderBy(Function(tb1) tb1.satPos).ThenBy(Function(tb1) tb1.Provider)
            Dim n_record As New NeutrinoHD_Bouquets

            ' The position in tenths gives a degree prefix. For example, 192 becomes "[19.2E] "
            ' and -50 becomes "[5.0W] ", while terrestrial channels get "[DVB-T] ".
            ' NeutrinoHD_to_Generic strips the bracketed prefix again when it reads the provider
            ' back.
            wSatPrefix = If(tb2.satPos <> 8888, (Math.Abs(tb2.satPos) / 10).ToString("[##0.0" & If(tb2.satPos < 0, "W] ", "E] "), CultureInfo.InvariantCulture), "[DVB-T] ")
            ' Channels with no provider are grouped under the text in msg049, after the same
            ' position prefix.
            n_record.name = If(tb2.Provider = "", wSatPrefix & msg049, wSatPrefix & tb2.Provider)
            n_record.hidden = 0
            n_record.locked = 0

            n_record.SID = tb2.SID
            n_record.NomeCanale = tb2.NomeCanale
            n_record.TID = If(tb2.TID = -1, 0, tb2.TID)
            n_record.NID = If(tb2.NID = -1, 0, tb2.NID)
            ' idBrodcaster carries the position, which is the join key NeutrinoHD_to_Generic uses
            ' to find each service's provider bouquet.
            n_record.idBrodcaster = If(tb2.satPos = 8888, 3584, tb2.satPos)
            wCampoSingle = tb2.frequency
            n_record.frequency = If(tb2.satPos = 8888, Math.Truncate(wCampoSingle / 100), Math.Truncate(wCampoSingle / 1000))
            n_record.lock = If(tb2.lock, 1, 0)

            w_tb_NeutrinoHD_Bouquets.Add(n_record)
        Next

        '*******************************************************************
        ' SERVIZI
        '*******************************************************************

        For Each tb2 As ListaCanali In w_tb_ListaCanaliGenerali.Where(Function(tb1) tb1.satPos <> 9999)
            ' Services are added in channel-list order with no sort. WriteServicesNeutrino opens a
            ' new sat or TS element each time consecutive channels differ in position or
            ' transponder.
            Dim n_record As New NeutrinoHD_Services

            n_record.nomeSatellite = tb2.NomeSatellite
            n_record.position = If(tb2.satPos = 8888, 3584, tb2.satPos)
            ' Services converted from the generic lists carry -1 for diseqc and uncommited.
            n_record.diseqc = -1
            n_record.uncommited = -1

            n_record.TID = tb2.TID
            n_record.NID = tb2.NID
            n_record.frequency = tb2.frequency
            wRecord = wtb_NeutrinoHD_Inversion.FirstOrDefault(Function(f) f.Descrizione = tb2.Inversion)
            ' An unknown inversion text becomes 2.
            n_record.inv = If(wRecord Is Nothing, 2, wRecord.key)
            n_record.symbol_rate = tb2.SymRate
            ' This uses the same FEC key ranges as the transponder pass. Terrestrial channels go
            ' through it too and usually end with 0.
            If tb2.StandardTrasm = "DVB-S" Then
                wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.FEC And f.key < 10)
                n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
            ElseIf tb2.Modulation = "QPSK" Then
                wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.FEC And f.key > 9 And f.key < 19)
                n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
            Else
                wRecord = wtb_NeutrinoHD_FEC.FirstOrDefault(Function(f) f.Descrizione = tb2.FEC And f.key > 18)
                n_record.fec_inner = If(wRecord Is Nothing, 0, wRecord.key)
            End If
            wRecord = wtb_NeutrinoHD_pol.FirstOrDefault(Function(f) f.Descrizione = tb2.Polarization)
            n_record.polarization = If(wRecord Is Nothing, 0, wRecord.key)
            ' Terrestrial services get system 4 directly. Satellite services look the system up,
            ' with 0 as the fallback.
            If tb2.satPos = 8888 Then
                n_record.system = 4

            Else
                wRecord = wtb_NeutrinoHD_StandardTrasm.FirstOrDefault(Function(f) f.Descrizione = tb2.StandardTrasm)
                n_record.system = If(wRecord Is Nothing, 0, wRecord.key)
            End If
            wRecord = wtb_NeutrinoHD_CodeRateHP.FirstOrDefault(Function(f) f.Descrizione = tb2.CodeRateHP)
            n_record.HP = If(wRecord Is Nothing, 9, wRecord.key)
            wRecord = wtb_NeutrinoHD_CodeRateLP.FirstOrDefault(Function(f) f.Descrizione = tb2.CodeRateLP)
            n_record.LP = If(wRecord Is Nothing, 9, wRecord.key)
            wRecord = wtb_NeutrinoHD_GuardInterval.FirstOrDefault(Function(f) f.Descrizione = tb2.GuardInterval)
            n_record.guard = If(wRecord Is Nothing, 4, wRecord.key)
            wRecord = wtb_NeutrinoHD_HierarchyInfo.FirstOrDefault(Function(f) f.Descrizione = tb2.HierarchyInformation)
            n_record.hierarchy = If(wRecord Is Nothing, 0, wRecord.key)
            wRecord = wtb_NeutrinoHD_Modulazione.FirstOrDefault(Function(f) f.Descrizione = tb2.Modulation)
            ' modTrasm and constellation are both taken from the modulation text, with fallbacks
            ' of 2 and 0.
            n_record.modTrasm = If(wRecord Is Nothing, 2, wRecord.key)
            wRecord = wtb_NeutrinoHD_Modulazione.FirstOrDefault(Function(f) f.Descrizione = tb2.Modulation)
            n_record.constellation = If(wRecord Is Nothing, 0, wRecord.key)
            wRecord = wtb_NeutrinoHD_BandWidth.FirstOrDefault(Function(f) f.Descrizione = tb2.BandWidth)
            n_record.band = If(wRecord Is Nothing, 3, wRecord.key)
            wRecord = wtb_NeutrinoHD_TrasmissionMode.FirstOrDefault(Function(f) f.Descrizione = tb2.TrasmissionMode)
            n_record.transMode = If(wRecord Is Nothing, 3, wRecord.key)


            n_record.SID = tb2.SID
            n_record.NomeCanale = tb2.NomeCanale
            ' ch_key takes the generic channel id. WriteServicesNeutrino writes it as num.
            n_record.ch_key = tb2.id
            n_record.VideoPid = If(tb2.VPID = -1, 0, tb2.VPID)
            ' An empty audio list becomes "0;", so Split always yields a first item. For example,
            ' "512;640;" gives "512".
            If tb2.Audio_pid = "" Then tb2.Audio_pid = "0" & ";"
            Dim kAudio = Split(tb2.Audio_pid, ";")
            ' The first audio PID is compared with -1 through implicit numeric conversion. A value
            ' of -1 becomes 0.
            n_record.AudioPid = If(kAudio(0) = -1, 0, kAudio(0))
            n_record.PCRPid = If(tb2.PCRPID = -1, 0, tb2.PCRPID)
            n_record.PMTPid = If(tb2.PMTPID = -1, 0, tb2.PMTPID)
            n_record.TXTPid = If(tb2.TeletextPID = -1, 0, tb2.TeletextPID)
            n_record.serv_HD = If(tb2.HD = True, 1, 0)
            ' CByte throws OverflowException for service types above 255 or below 0.
            n_record.TipoServ = CByte(tb2.Servicetype)
            n_record.serv_free = If(tb2.criptato = True, 1, 0)
            ' f is set to 4 for every converted service.
            n_record.f = 4
            w_tb_NeutrinoHD_Services.Add(n_record)
        Next

        '*******************************************************************
        ' webtv
        '*******************************************************************
        For Each tb2 As ListaCanali In From tb1 In w_tb_ListaCanaliGenerali
                                        Where tb1.satPos = 9999
                                        Select tb1

            ' Web TV channels become web TV entries with urlkey 0 and an empty description. The
            ' channel's SID is not used.
            Dim n_record As New NeutrinoHD_webtv

            n_record.title = tb2.NomeCanale
            n_record.url = tb2.url
            n_record.urlkey = 0
            n_record.description = ""
            w_tb_NeutrinoHD_webtv.Add(n_record)
        Next tb2
        Return True
    End Function

End Module
