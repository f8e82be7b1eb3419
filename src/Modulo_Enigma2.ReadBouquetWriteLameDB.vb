' Reads Enigma2 bouquet and blacklist files into module-level lists, and writes the receiver's
' satellites.xml and lamedb channel database back out from those lists. ReadBouquet adds favourite
' entries to w_tb_E2_preferiti and advances the shared idBouquet and idPreferiti counters, so each
' call carries on the numbering from the previous one. ReadBlacklist marks services already in
' w_tb_E2_Service as locked, so that list must be loaded first. WriteSatellitesXML and WriteLameDB
' only read the satellite, transponder and service lists and turn them into text, with
' AddTransponderEntry and AddServiceEntry formatting one record each for the V3 and V4 layouts.
Option Strict On
Imports System.IO
Imports System.Text
Partial Module Modulo_Enigma2
    ''' <summary>
    ''' Parses one bouquet file line by line, and each kept line becomes an E2_Preferiti tagged with
    ''' the current bouquet name, its type, and the shared idBouquet and idPreferiti values. A
    ''' missing file adds nothing and leaves idBouquet unchanged.
    ''' </summary>
    Sub ReadBouquet(ByVal strBouquetPath As String)
        ' Set from the file extension further down: an exact ".tv" gives 0, and any other
        ' extension gives 1.
        Dim BouquetType As Integer = 0 '1 radio 0 tv
        ' Counts stream entries with 12 fields in this file, and the count becomes their
        ' substitute SID, so the numbering restarts at 1 for every file.
        Dim nFilesAdded As Integer = 0
        If File.Exists(strBouquetPath) Then
            Dim strBouquet As String()
            strBouquet = System.IO.File.ReadAllLines(strBouquetPath)
            BouquetType = CInt(IIf(Path.GetExtension(strBouquetPath) = ".tv", 0, 1))
            Dim tmpID As Integer = 0
            ' These variables live outside the loop, so a #DESCRIPTION line can see the type and
            ' flag field of the #SERVICE line before it.
            Dim FavoriteOrType As Integer = 0
            Dim bouquetName As String = String.Empty
            Dim bouquetUrl As String = String.Empty

            For Each riga As String In strBouquet
                ' A new entry is built for every line, including lines that are neither #SERVICE
                ' nor #DESCRIPTION, and the filter at the end of the loop decides whether it is
                ' kept.
                Dim oPref = New E2_Preferiti
                If riga.StartsWith("#NAME") Then
                    ' Remove(0, 6) drops the six characters "#NAME " and keeps the rest as the
                    ' bouquet name for all later entries in this file.
                    bouquetName = riga.Remove(0, 6)
                End If
                If riga.StartsWith("#SERVICE") Then
                    ' Remove(0, 9) drops "#SERVICE ". For example, "#SERVICE
                    ' 1:0:19:283D:3FB:1:C00000:0:0:0:" splits into "1", "0", "19", "283D", "3FB",
                    ' "1", "C00000" and the trailing empty fields.
                    Dim srvData() As String = riga.Remove(0, 9).Split(CChar(":"))
                    Dim OrType As Integer
                    ' TryParse leaves 0 when a field is not a number, so bad text gives 0 and does
                    ' not throw.
                    Integer.TryParse(srvData(0), OrType)
                    FavoriteOrType = OrType
                    oPref.FavoriteType = OrType
                    Dim ServiceIndent As Integer
                    Integer.TryParse(srvData(1), ServiceIndent)
                    ' The flag field is kept in tmpID, so a following #DESCRIPTION line knows
                    ' whether it belongs to a record with flag 64.
                    tmpID = ServiceIndent
                    ' Only records whose second field is 0 become entries. Any other value skips
                    ' the line, but tmpID is still set first.
                    If ServiceIndent = 0 Then 'inizio record
                        oPref.IdentService = ServiceIndent
                        Dim servicetype As Integer
                        ' The type, SID, TID and NID fields are hexadecimal. In the example above,
                        ' "19" gives 25, "283D" gives 10301 and "3FB" gives 1019.
                        Integer.TryParse(srvData(2), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, servicetype)
                        oPref.ServiceType = servicetype
                        Dim SID As Integer
                        Integer.TryParse(srvData(3), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, SID)
                        oPref.SID = SID
                        Dim TID As Integer
                        Integer.TryParse(srvData(4), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, TID)
                        oPref.TID = TID
                        Dim NID As Integer
                        Integer.TryParse(srvData(5), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, NID)
                        oPref.NID = NID
                        ' The namespace is upper-cased and padded to eight characters, so "c00000"
                        ' becomes "00C00000". This matches how ReadBlacklist and the writers
                        ' compare and print namespaces.
                        Dim Namespace_ As String = srvData(6).ToUpper.PadLeft(8, CChar("0"))
                        oPref.NameSpaces = Namespace_
                        oPref.BouquetName = bouquetName
                        ' Entries of type 4097 with exactly 12 fields carry a URL in field 10 and
                        ' a description in field 11. They get TID and NID of -1 and a SID equal to
                        ' their position among such entries, so they cannot collide with DVB keys.
                        If FavoriteOrType = 4097 And srvData.Length = 12 Then
                            nFilesAdded += 1
                            ' The text "%3a" inside the URL is turned back into ":" here, because
                            ' a literal colon would have split the URL across fields.
                            oPref.url = Replace(srvData(10), "%3a", ":")
                            oPref.Description = srvData(11)
                            oPref.NID = -1
                            oPref.SID = nFilesAdded
                            oPref.TID = -1
                        End If
                    Else
                        Continue For
                    End If
                Else
                    If riga.StartsWith("#DESCRIPTION") Then
                        ' A description is kept only when the previous #SERVICE line had flag 64.
                        ' Descriptions after ordinary records (flag 0) are skipped.
                        If tmpID = 64 Then
                            'creazione descrizione
                            oPref.Description = riga.Remove(0, 13)
                            oPref.TypeBouquet = BouquetType
                            oPref.BouquetName = bouquetName
                        Else
                            Continue For
                        End If
                    End If
                End If
                oPref.BouquetName = bouquetName
                oPref.TypeBouquet = BouquetType
                oPref.IDBouquet = idBouquet
                oPref.IDPreferiti = idPreferiti
                ' Every built entry is added unless its FavoriteType is 1 and its NID is below 1.
                ' Each entry that is added takes the next idPreferiti.
                If Not (oPref.FavoriteType = 1 And oPref.NID < 1) Then
                    w_tb_E2_preferiti.Add(oPref)
                    idPreferiti += 1
                End If
            Next
            ' The bouquet counter advances once per existing file, so every entry from one file
            ' shares the same IDBouquet.
            idBouquet += 1
        End If
    End Sub

    ''' <summary>
    ''' Locks the services listed in the "blacklist" file under wpath. It returns True when the file
    ''' is absent or was processed, and False after showing an error dialog if reading or parsing
    ''' throws.
    ''' </summary>
    Function ReadBlacklist(wpath As String) As Boolean
        Dim strPath As String = Path.Combine(wpath, "blacklist")
        If Not File.Exists(strPath) Then Return True
        Dim blacklist As String()
        Try
            blacklist = File.ReadAllLines(strPath)
            For Each riga As String In blacklist
                ' Empty entries are removed before indexing, so consecutive colons do not produce
                ' empty fields, and a line with fewer than seven fields throws into the Catch
                ' below.
                Dim srvData() As String = riga.Split(New Char() {CChar(":")}, StringSplitOptions.RemoveEmptyEntries)
                Dim ServiceIndent As Integer
                Integer.TryParse(srvData(0), ServiceIndent)
                Dim ServiceFlags As Integer
                Integer.TryParse(srvData(1), ServiceFlags)
                ' Lines whose flag field is 64 are skipped and never lock anything.
                If ServiceFlags = 64 Then Continue For
                Dim ServiceType As Integer
                Integer.TryParse(srvData(2), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, ServiceType)
                Dim SID As Integer
                Integer.TryParse(srvData(3), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, SID)
                Dim TID As Integer
                Integer.TryParse(srvData(4), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, TID)
                Dim NID As Integer
                Integer.TryParse(srvData(5), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, NID)
                ' The namespace is normalised the same way as in ReadBouquet, so the string
                ' comparison in the search below can match.
                Dim Namespace_ As String = srvData(6).ToUpper.PadLeft(8, CChar("0"))
                ' A service matches only when SID, TID, NID and namespace all agree. ServiceType
                ' is parsed but is not part of the match.
                Dim idx As Integer = w_tb_E2_Service.FindIndex(Function(s) s.SID = SID And s.TID = TID And s.NID = NID And s.NameSpaces = Namespace_)
                If idx <> -1 Then
                    ' Only the first matching service is locked. A blacklist line with no matching
                    ' service changes nothing.
                    w_tb_E2_Service(idx).lock = True
                End If
            Next
            Return True
        Catch ex As Exception
            Dim fm As New frmMessageBox("Display", messageIcon.Critical, msg034 & vbLf & "file : blacklist" & " - " & Err.Description)
            fm.ShowDialog()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds satellites.xml with one &lt;sat&gt; element per orbital position, and each of that
    ''' position's transponders nested inside it.
    ''' </summary>
    Sub WriteSatellitesXML(strFolder As String)
        Dim doc As New Xml.XmlDocument()
        Dim dec As Xml.XmlDeclaration = doc.CreateXmlDeclaration("1.0", "iso-8859-1", "")
        doc.AppendChild(dec)
        Dim satellites As Xml.XmlElement = doc.CreateElement("satellites")
        doc.AppendChild(satellites)
        ' Starts at a value that no row has, so the first row always opens a new <sat> element.
        Dim posizione As Integer = -99999
        Dim oSat As Xml.XmlElement = Nothing
        ' Rows with position 8888 are left out. Sorting by position first keeps all rows of one
        ' position next to each other, which the change check below relies on to group them under
        ' a single <sat>.
        For Each sat As E2_Satelliti In From tbapp In w_tb_E2_Satelliti Where tbapp.position <> 8888 Order By tbapp.position Descending, tbapp.frequency
            ' A new <sat> element is opened only when the position differs from the previous row.
            ' Its name and flags come from the first row of that group.
            If sat.position <> posizione Then
                oSat = doc.CreateElement("sat")
                satellites.AppendChild(oSat)
                oSat.SetAttribute("name", sat.SatName)
                oSat.SetAttribute("flags", sat.flags.ToString)
                oSat.SetAttribute("position", sat.position.ToString)
                posizione = sat.position
            End If
            Dim otransp As Xml.XmlElement = doc.CreateElement("transponder")
            oSat.AppendChild(otransp)
            otransp.SetAttribute("frequency", sat.frequency.ToString)
            otransp.SetAttribute("symbol_rate", sat.symbol_rate.ToString)
            otransp.SetAttribute("polarization", sat.polarization.ToString)
            otransp.SetAttribute("fec_inner", sat.fec_inner.ToString)
            otransp.SetAttribute("inversion", sat.inversion.ToString)
            otransp.SetAttribute("onid", sat.onid.ToString)
            otransp.SetAttribute("tsid", sat.tsid.ToString)
            otransp.SetAttribute("modulation", sat.modulation.ToString)
            ' A system of -1 is written as 0, so the attribute is always present.
            otransp.SetAttribute("system", If(sat.system = -1, 0, sat.system).ToString)
            ' Pilot and rolloff are written only when system is 1. The three stream fields below
            ' are written only when they are not -1.
            If sat.system = 1 Then
                otransp.SetAttribute("pilot", sat.pilot.ToString)
                otransp.SetAttribute("rolloff", sat.rolloff.ToString)
            End If
            If sat.input_stream_id <> -1 Then otransp.SetAttribute("is_id", sat.input_stream_id.ToString)
            If sat.pls_code <> -1 Then otransp.SetAttribute("pls_code", sat.pls_code.ToString)
            If sat.pls_mode <> -1 Then otransp.SetAttribute("pls_mode", sat.pls_mode.ToString)
        Next
        doc.Save(Path.Combine(strFolder, "satellites.xml"))
    End Sub

    ''' <summary>
    ''' Writes the channel database for the given version. "V3" and "V4" produce "lamedb" through
    ''' StringBuilder and WriteFile, "V5" produces "lamedb5" through a StreamWriter, and any other
    ''' value writes nothing.
    ''' </summary>
    Sub WriteLameDB(lameDBVersion As String, strFolder As String)
        If lameDBVersion = "V3" Or lameDBVersion = "V4" Then
            Dim sb As StringBuilder = New StringBuilder
            If lameDBVersion = "V3" Then
                sb.Append("eDVB services /3/" & vbLf)
            ElseIf lameDBVersion = "V4" Then
                sb.Append("eDVB services /4/" & vbLf)
            End If

            ' Transponders are listed first, between "transponders" and "end", and services follow
            ' in their own "services" block.
            sb.Append("transponders" & vbLf)
            For Each trasp As E2_Trasponder In w_tb_E2_Trasponder
                AddTransponderEntry(lameDBVersion, sb, trasp)
            Next
            sb.Append("end" & vbLf)
            sb.Append("services" & vbLf)
            ' Services with Servicetype other than 2 come first and type 2 services follow, each
            ' group keeping its original list order.
            Dim SortedServices = w_tb_E2_Service.Where(Function(tbapp) tbapp.Servicetype <> 2)
            For Each s As E2_Service In SortedServices
                AddServiceEntry(sb, s)
            Next
            Dim SortedServicesRadio = w_tb_E2_Service.Where(Function(tbapp) tbapp.Servicetype = 2)
            For Each s As E2_Service In SortedServicesRadio
                AddServiceEntry(sb, s)
            Next

            sb.Append("end" & vbLf)
            ' A trailer line records the running application version and the current time.
            sb.Append("# Created by eSettings+ " & "Version " & My.Application.Info.Version.ToString & " on " & Now.ToString("dd MMM yy HH:mm tt") & "- http://www.satellite-tools.example/index-EN.html" & vbLf)

            WriteFile(Path.Combine(strFolder, "lamedb"), sb.ToString)
        End If
        If lameDBVersion = "V5" Then
            Dim String_1 As String = ""
            ' The stream is opened as strFolder & "/lamedb5", so an existing file is overwritten.
            ' Every line comes from WriteLine, which ends it with the platform line break, unlike
            ' the vbLf used in V3 and V4.
            Dim LamedbWriter As StreamWriter = New StreamWriter(strFolder & "/lamedb5")
            LamedbWriter.WriteLine("eDVB services /5/")
            LamedbWriter.WriteLine("# Transponders: t:dvb_namespace:transport_stream_id:original_network_id,FEPARMS")
            LamedbWriter.WriteLine("#     DVBS  FEPARMS: s:frequency:symbol_rate:polarisation:fec:orbital_position:inversion:flags")
            LamedbWriter.WriteLine("#     DVBS2 FEPARMS:   s:frequency:symbol_rate:polarisation:fec:orbital_position:inversion:flags:system:modulation:rolloff:pilot[,MIS/PLS:is_id:pls_code:pls_mode]")
            LamedbWriter.WriteLine("#     DVBT  FEPARMS: t:frequency:bandwidth:code_rate_HP:code_rate_LP:modulation:transmission_mode:guard_interval:hierarchy:inversion:flags:system:plp_id")
            LamedbWriter.WriteLine("#     DVBC  FEPARMS:   c:frequency:symbol_rate:inversion:modulation:fec_inner:flags:system")
            LamedbWriter.WriteLine("#     ATSC  FEPARMS: a:frequency:inversion:modulation:flags:system")
            LamedbWriter.WriteLine("# Services    : s:service_id:dvb_namespace:transport_stream_id:original_network_id:service_type:0,""service_name""[,p:provider_name][,c:cached_pid]*[,C:cached_capid]*[,f:flags]")

            For Each trasp As E2_Trasponder In w_tb_E2_Trasponder
                ' Each transponder is one line: "t:", namespace, TID and NID as four upper-case
                ' hex digits, then a parameter block chosen by StandardDVB. A StandardDVB other
                ' than "t" or "s" gives only this key part.
                String_1 = "t:"
                String_1 += trasp.NameSpaces & ":"
                String_1 += String.Format("{0:x4}", trasp.TID).ToUpper & ":"
                String_1 += String.Format("{0:x4}", trasp.NID).ToUpper
                If trasp.StandardDVB = "t" Then
                    String_1 += ",t:"
                    String_1 += trasp.frequency.ToString & ":"
                    String_1 += trasp.bandwidth.ToString & ":"
                    String_1 += trasp.code_rate_HP.ToString & ":"
                    String_1 += trasp.code_rate_LP.ToString & ":"
                    String_1 += trasp.Modulation.ToString & ":"
                    String_1 += trasp.transmission_mode.ToString & ":"
                    String_1 += trasp.guard_interval.ToString & ":"
                    String_1 += trasp.hierarchy.ToString & ":"
                    String_1 += trasp.Inversion.ToString & ":"
                    String_1 += trasp.flags.ToString & ":"
                    String_1 += trasp.system.ToString & ":"
                    String_1 += trasp.plpid.ToString
                End If
                If trasp.StandardDVB = "s" Then
                    ' A satellite transponder with system, rolloff and pilot all at -1 gets the
                    ' short seven-field block. Otherwise it gets the longer block, which also
                    ' carries system, modulation, rolloff and pilot.
                    If trasp.system = -1 And trasp.RollOff = -1 And trasp.pilot = -1 Then
                        String_1 += ",s:"
                        String_1 += trasp.frequency.ToString & ":"
                        String_1 += trasp.SymRate.ToString & ":"
                        String_1 += trasp.Polarization.ToString & ":"
                        String_1 += trasp.FEC.ToString & ":"
                        String_1 += trasp.satPos.ToString & ":"
                        String_1 += trasp.Inversion.ToString & ":"
                        String_1 += trasp.flags.ToString
                    Else
                        String_1 += ",s:"
                        String_1 += trasp.frequency.ToString & ":"
                        String_1 += trasp.SymRate.ToString & ":"
                        String_1 += trasp.Polarization.ToString & ":"
                        String_1 += trasp.FEC.ToString & ":"
                        String_1 += trasp.satPos.ToString & ":"
                        String_1 += trasp.Inversion.ToString & ":"
                        String_1 += trasp.flags.ToString & ":"
                        String_1 += trasp.system.ToString & ":"
                        String_1 += trasp.Modulation.ToString & ":"
                        String_1 += trasp.RollOff.ToString & ":"
                        String_1 += trasp.pilot.ToString
                        ' The three stream fields are added as a group when any one of them is
                        ' set, so the unset ones appear as -1.
                        If trasp.input_stream_id <> -1 Or trasp.pls_code <> -1 Or trasp.pls_mode <> -1 Then
                            String_1 += ":"
                            String_1 += trasp.input_stream_id.ToString & ":"
                            String_1 += trasp.pls_code.ToString & ":"
                            String_1 += trasp.pls_mode.ToString
                        End If
                    End If
                End If
                LamedbWriter.WriteLine(String_1)
            Next
            For Each I As E2_Service In w_tb_E2_Service
                String_1 = "s:"
                ' For example, SID 255 is formatted by "{0:x4}" as "00ff" and upper-cased to
                ' "00FF".
                String_1 += String.Format("{0:x4}", I.SID).ToUpper & ":"
                String_1 += I.NameSpaces & ":"
                String_1 += String.Format("{0:x4}", I.TID).ToUpper & ":"
                String_1 += String.Format("{0:x4}", I.NID).ToUpper & ":"
                String_1 += I.Servicetype.ToString & ":"
                ' The field after the service type is always "0" in this format, while V3 and V4
                ' write ServiceNumber in this place.
                String_1 += "0"
                String_1 += ",""" & I.NomeCanale & """"
                If Not String.IsNullOrEmpty(I.Provider) Then
                    String_1 += ",p:" & I.Provider
                End If
                If I.VideoPID <> -1 Then
                    ' Each cached value is written as "c:", a two-digit index and the value in
                    ' four hex digits. For example, an AudioPID of 512 becomes ",c:010200".
                    String_1 += ",c:00" & String.Format("{0:x4}", I.VideoPID).ToUpper
                End If
                If I.AudioPID <> -1 Then
                    String_1 += ",c:01" & String.Format("{0:x4}", I.AudioPID).ToUpper
                End If
                If I.TeletextPID <> -1 Then
                    String_1 += ",c:02" & String.Format("{0:x4}", I.TeletextPID).ToUpper
                End If
                If I.PCRPID <> -1 Then
                    String_1 += ",c:03" & String.Format("{0:x4}", I.PCRPID).ToUpper
                End If
                If I.AC3PID <> -1 Then
                    String_1 += ",c:04" & String.Format("{0:x4}", I.AC3PID).ToUpper
                End If
                ' A VideoType of 0 is left out, as is -1.
                If I.VideoType <> -1 And I.VideoType <> 0 Then
                    String_1 += ",c:05" & String.Format("{0:x4}", I.VideoType).ToUpper
                End If
                If I.AudioChannel <> -1 Then
                    String_1 += ",c:06" & String.Format("{0:x4}", I.AudioChannel).ToUpper
                End If
                If I.AC3Delay <> -1 Then
                    String_1 += ",c:07" & String.Format("{0:x4}", I.AC3Delay).ToUpper
                End If
                If I.PCMDelay <> -1 Then
                    String_1 += ",c:08" & String.Format("{0:x4}", I.PCMDelay).ToUpper
                End If
                If I.SubtitlePID <> -1 Then
                    String_1 += ",c:09" & String.Format("{0:x4}", I.SubtitlePID).ToUpper
                End If
                ' The flags combine bit by bit: for example, bNoSDT (1) and blocked (8) give 9,
                ' which is written as ",f:0009". When no flag is set, the field is omitted.
                Dim Int_8 As Integer = 0
                If I.bNoSDT Then
                    Int_8 = Int_8 Or 1
                End If
                If I.bskip Then
                    Int_8 = Int_8 Or 2
                End If
                If I.bNoPMT Then
                    Int_8 = Int_8 Or 4
                End If
                If I.blocked Then
                    Int_8 = Int_8 Or 8
                End If
                If I.bNew Then
                    Int_8 = Int_8 Or 64
                End If
                If Int_8 <> 0 Then
                    String_1 = String_1 & ",f:" & String.Format("{0:x4}", Int_8).ToUpper
                End If
                LamedbWriter.WriteLine(String_1)
            Next
            LamedbWriter.WriteLine("# Created by eSettings+ " & "Version " & My.Application.Info.Version.ToString & " on " & Now.ToString("dd MMM yy HH:mm tt") & "- http://www.satellite-tools.example/index-EN.html")
            ' Close flushes the buffered lines to disk. An exception before this point would skip
            ' it, and any lines not yet flushed would be lost.
            LamedbWriter.Close()
            LamedbWriter.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Appends one transponder record in three lines: the namespace:TID:NID key, a tab-indented
    ''' parameter line, and "/".
    ''' </summary>
    Private Sub AddTransponderEntry(lameDBVersion As String, sb As StringBuilder, t As E2_Trasponder)
        Dim mult As Integer = 1
        sb.Append(t.NameSpaces)
        sb.Append(":")
        sb.Append(String.Format("{0:x4}", t.TID).ToUpper)
        sb.Append(":")
        sb.Append(String.Format("{0:x4}", t.NID).ToUpper)
        sb.Append(vbLf)
        sb.Append(vbTab)
        ' When satPos is 8888, the record is tagged "t" and the frequency is multiplied by 1000,
        ' so 474000 is written as 474000000. When satPos is 7777 it is tagged "d", and any other
        ' value is tagged "s".
        If t.satPos = 8888 Then
            mult = 1000
            sb.Append("t ")
        ElseIf t.satPos = 7777 Then
            sb.Append("d ")
        Else
            sb.Append("s ")
        End If
        sb.Append((t.frequency * mult).ToString)
        sb.Append(":")
        sb.Append(t.SymRate.ToString)
        sb.Append(":")
        sb.Append(t.Polarization.ToString)
        sb.Append(":")
        sb.Append(t.FEC.ToString)
        sb.Append(":")
        ' In the position field, 8888, 7777 and 6666 are written as "2", and every other satPos is
        ' written as its own value.
        If t.satPos = 8888 Then
            sb.Append("2")
        ElseIf t.satPos = 7777 Then
            sb.Append("2")
        ElseIf t.satPos = 6666 Then
            sb.Append("2")
        Else
            sb.Append(t.satPos.ToString)
        End If
        sb.Append(":")
        sb.Append(t.Inversion.ToString)

        If lameDBVersion = "V3" Then

            ' Each optional field is appended only when it is not -1. The position of each later
            ' field therefore depends on which earlier fields are present.
            If t.StandardTrasm <> -1 Then
                sb.Append(":")
                sb.Append(t.StandardTrasm.ToString)
            End If

            If t.Modulation <> -1 Then
                sb.Append(":")
                sb.Append(t.Modulation.ToString)
            End If
            If t.RollOff <> -1 Then
                sb.Append(":")
                sb.Append(t.RollOff.ToString)
            End If
            If t.pilot <> -1 Then
                sb.Append(":")
                sb.Append(t.pilot.ToString)
            End If
        ElseIf lameDBVersion = "V4" Then
            ' V4 writes TrasponderFlag before the fields V3 shares, and adds input_stream_id,
            ' pls_code and pls_mode at the end.
            If t.TrasponderFlag <> -1 Then
                sb.Append(":")
                sb.Append(t.TrasponderFlag.ToString)
            End If
            If t.StandardTrasm <> -1 Then
                sb.Append(":")
                sb.Append(t.StandardTrasm.ToString)
            End If
            If t.Modulation <> -1 Then
                sb.Append(":")
                sb.Append(t.Modulation.ToString)
            End If
            If t.RollOff <> -1 Then
                sb.Append(":")
                sb.Append(t.RollOff.ToString)
            End If
            If t.pilot <> -1 Then
                sb.Append(":")
                sb.Append(t.pilot.ToString)
            End If
            If t.input_stream_id <> -1 Then
                sb.Append(":")
                sb.Append(t.input_stream_id.ToString)
            End If
            If t.pls_code <> -1 Then
                sb.Append(":")
                sb.Append(CInt(t.pls_code).ToString)
            End If
            If t.pls_mode <> -1 Then
                sb.Append(":")
                sb.Append(t.pls_mode.ToString)
            End If
        End If
        sb.Append(vbLf & "/" & vbLf)
    End Sub
    ''' <summary>
    ''' Appends one service record: a key line (SID:namespace:TID:NID:type:number), a line with the
    ''' channel name, then a "p:" line with the provider followed by optional flag and cache fields,
    ''' ending with a line feed.
    ''' </summary>
    Private Sub AddServiceEntry(sb As StringBuilder, c As E2_Service)
        sb.Append(String.Format("{0:x4}", c.SID).ToUpper)
        sb.Append(":")
        sb.Append(c.NameSpaces)
        sb.Append(":")
        sb.Append(String.Format("{0:x4}", c.TID).ToUpper)
        sb.Append(":")
        sb.Append(String.Format("{0:x4}", c.NID).ToUpper)
        sb.Append(":")
        sb.Append(c.Servicetype.ToString)
        sb.Append(":")
        sb.Append(c.ServiceNumber.ToString)
        sb.Append(vbLf)
        sb.Append(c.NomeCanale)
        sb.Append(vbLf)
        sb.Append("p:")
        ' The "p:" prefix is written even when Provider is empty, which differs from V5, where the
        ' provider field is omitted.
        sb.Append(c.Provider)
        Dim Int_8 As Integer = 0
        If c.bNoSDT Then
            Int_8 = Int_8 Or 1
        End If
        If c.bskip Then
            Int_8 = Int_8 Or 2
        End If
        If c.bNoPMT Then
            Int_8 = Int_8 Or 4
        End If
        If c.blocked Then
            Int_8 = Int_8 Or 8
        End If
        If c.bNew Then
            Int_8 = Int_8 Or 64
        End If
        ' Flags use the same bit values as the V5 writer but come before the cached values here,
        ' while V5 writes them after.
        If Int_8 <> 0 Then
            Dim string_0 As String = String.Format("{0:x4}", Int_8).ToUpper
            sb.Append(",")
            sb.Append("f:")
            sb.Append(string_0)
        End If
        If c.VideoPID <> -1 Then
            sb.Append(",")
            sb.Append("c:00")
            sb.Append(String.Format("{0:x4}", c.VideoPID).ToUpper)
        End If
        If c.AudioPID <> -1 Then
            sb.Append(",")
            sb.Append("c:01")
            sb.Append(String.Format("{0:x4}", c.AudioPID).ToUpper)
        End If
        If c.TeletextPID <> -1 Then
            sb.Append(",")
            sb.Append("c:02")
            sb.Append(String.Format("{0:x4}", c.TeletextPID).ToUpper)
        End If
        If c.PCRPID <> -1 Then
            sb.Append(",")
            sb.Append("c:03")
            sb.Append(String.Format("{0:x4}", c.PCRPID).ToUpper)
        End If
        If c.AC3PID <> -1 Then
            sb.Append(",")
            sb.Append("c:04")
            sb.Append(String.Format("{0:x4}", c.AC3PID).ToUpper)
        End If
        ' VideoType is written only when it is neither -1 nor 0, which is the same rule the V5
        ' writer uses.
        If c.VideoType <> -1 And c.VideoType <> 0 Then
            sb.Append(",")
            sb.Append("c:05")
            sb.Append(String.Format("{0:x4}", c.VideoType).ToUpper)
        End If
        If c.AudioChannel <> -1 Then
            sb.Append(",")
            sb.Append("c:06")
            sb.Append(String.Format("{0:x4}", c.AudioChannel).ToUpper)
        End If
        If c.AC3Delay <> -1 Then
            sb.Append(",")
            sb.Append("c:07")
            sb.Append(String.Format("{0:x4}", c.AC3Delay).ToUpper)
        End If
        If c.PCMDelay <> -1 Then
            sb.Append(",")
            sb.Append("c:08")
            sb.Append(String.Format("{0:x4}", c.PCMDelay).ToUpper)
        End If
        If c.SubtitlePID <> -1 Then
            sb.Append(",")
            sb.Append("c:09")
            sb.Append(String.Format("{0:x4}", c.SubtitlePID).ToUpper)
        End If
        sb.Append(vbLf)
    End Sub

End Module
