''' <summary>
''' Reads and writes a lamedb version 5 channel list, moving its lines to and from the shared lists
''' w_tb_E2_Trasponder and w_tb_E2_Service. Button1 lets the user pick a file, and ReadLameDB5
''' parses each 't' line into an E2_Trasponder and each 's' line into an E2_Service, numbering them
''' in file order. Button2 lets the user pick a target, and WriteLameDB5 writes a fixed header, then
''' every transponder, then every service. The two methods share only those lists. A write after a
''' read emits the parsed data in the same order. A write with nothing read emits the header plus
''' whatever the lists hold at that moment.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Reads the file line by line and dispatches on the first character, ignoring case. '#'
    ''' comment lines and the 'eDVB services' header match no branch and are skipped. A 't' line
    ''' builds a transponder and an 's' line builds a service. Ids are parsed as hex with the
    ''' invariant culture, and a value that fails to parse leaves 0 in its field.
    ''' </summary>
    Public Function ReadLameDB5(ByVal wpath As String) As Boolean
        'lettura File lamedb versione 5
        Dim strDeco As String = ""
        Dim BeginStr As String = ""
        Dim FullStr() As String
        Dim DataStr() As String
        Dim DataStr2() As String
        Dim cnt As Integer = 0
        Dim cntService As Integer = 0
        
        ' The lists are emptied first, so a second read replaces the first and the ids cnt and
        ' cntService give stay unique.
        w_tb_E2_Trasponder.Clear()
        w_tb_E2_Service.Clear()
        Dim sr As New IO.StreamReader(wpath)
        Do While Not sr.EndOfStream
            strDeco = sr.ReadLine()
            ' Mid on an empty line yields an empty string, so blank lines match no branch and are
            ' skipped.
            BeginStr = Mid(strDeco, 1, 1).ToLower
            If BeginStr = "#" Then Continue Do
            If BeginStr = "t" Then 'trasponders
                Dim tr As New E2_Trasponder
                ' The line splits on commas into the key and the tuning part. For
                ' 't:00C00000:0001:0002,s:...', DataStr becomes t / 00C00000 / 0001 / 0002, giving
                ' TID 1 and NID 2, while the namespace stays as text.
                FullStr = Split(strDeco, ",")
                DataStr = Split(FullStr(0), ":")
                tr.NameSpaces = DataStr(1)
                Int32.TryParse(DataStr(2), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, tr.TID)
                Int32.TryParse(DataStr(3), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, tr.NID)

                ' The first field of the tuning part picks the delivery system. For satellite
                ' lines, the field count separates the 8-field DVB-S form from the 12- or 15-field
                ' DVB-S2 form.
                DataStr2 = Split(FullStr(1), ":")

                If DataStr2(0).ToLower = "t" Then 'satellite DVB-T
                    tr.frequency = DataStr2(1)
                    tr.bandwidth = DataStr2(2)
                    tr.code_rate_HP = DataStr2(3)
                    tr.code_rate_LP = DataStr2(4)
                    tr.Modulation = DataStr2(5)
                    tr.transmission_mode = DataStr2(6)
                    tr.guard_interval = DataStr2(7)
                    tr.hierarchy = DataStr2(8)
                    ' Shorter DVB-T lines leave inversion, flags, system and plp id as the new
                    ' E2_Trasponder holds them.
                    If DataStr2.Length > 9 Then 'nuova versione lamedb
                        tr.Inversion = DataStr2(9)
                        tr.flags = DataStr2(10)
                        tr.system = DataStr2(11)
                        tr.plpid = DataStr2(12)
                    End If
                    tr.StandardDVB = "t"
                    ' Terrestrial and cable transponders get fixed satPos values here and at the
                    ' DVB-C branch, and the writer never emits satPos for either type.
                    tr.satPos = 8888
                    ' id takes the running count of stored transponders, so ids run 0, 1, 2... in
                    ' file order. A 't' line whose tuning part matches no branch is dropped
                    ' without consuming an id.
                    tr.id = cnt
                    w_tb_E2_Trasponder.Add(tr)
                    cnt += 1
                End If
                If DataStr2(0).ToLower = "s" And DataStr2.Length = 8 Then 'satellite DVB-S
                    tr.frequency = DataStr2(1)
                    tr.SymRate = DataStr2(2)
                    tr.Polarization = DataStr2(3)
                    tr.FEC = DataStr2(4)
                    tr.satPos = DataStr2(5)
                    tr.Inversion = DataStr2(6)
                    tr.flags = DataStr2(7)
                    tr.StandardDVB = "s"
                    tr.id = cnt
                    w_tb_E2_Trasponder.Add(tr)
                    cnt += 1
                End If
                If DataStr2(0).ToLower = "s" And DataStr2.Length = 12 Or DataStr2.Length = 15 Then 'satellite DVB-S2
                    tr.frequency = DataStr2(1)
                    tr.SymRate = DataStr2(2)
                    tr.Polarization = DataStr2(3)
                    tr.FEC = DataStr2(4)
                    tr.satPos = DataStr2(5)
                    tr.Inversion = DataStr2(6)
                    tr.flags = DataStr2(7)
                    tr.system = DataStr2(8)
                    tr.Modulation = DataStr2(9)
                    tr.RollOff = DataStr2(10)
                    tr.pilot = DataStr2(11)
                    ' Only the 15-field form carries input stream id and PLS code and mode. A
                    ' 12-field line leaves them unset here, and the writer appends them only when
                    ' one differs from -1.
                    If DataStr2.Length = 15 Then
                        tr.input_stream_id = DataStr2(12)
                        tr.pls_code = DataStr2(13)
                        tr.pls_mode = DataStr2(14)
                    End If
                    tr.StandardDVB = "s"
                    tr.id = cnt
                    w_tb_E2_Trasponder.Add(tr)
                    cnt += 1
                End If
                If DataStr2(0).ToLower = "c" Then 'cable DVB-C
                    tr.frequency = DataStr2(1)
                    tr.SymRate = DataStr2(2)
                    tr.Inversion = DataStr2(3)
                    tr.Modulation = DataStr2(4)
                    tr.FEC = DataStr2(5)
                    tr.flags = DataStr2(6)
                    tr.system = DataStr2(7)
                    tr.satPos = 7777
                    tr.StandardDVB = "c"
                    tr.id = cnt
                    w_tb_E2_Trasponder.Add(tr)
                    cnt += 1
                End If
            End If
            ' Service elements are scanned one by one, so p:, c: and f: entries may come in any
            ' order after the name.
            If BeginStr = "s" Then ' services
                Dim se As New E2_Service
                FullStr = Split(strDeco, ",")
                For Each el As String In FullStr
                    ' The 's:' element splits as s:SID:namespace:TID:NID:type, with SID, TID and
                    ' NID in hex. The channel name is the second comma element with every double
                    ' quote removed.
                    If el.ToLower.StartsWith("s:") Then
                        DataStr = Split(el, ":")
                        Int32.TryParse(DataStr(1), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, se.SID)
                        se.NameSpaces = DataStr(2)
                        Int32.TryParse(DataStr(3), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, se.TID)
                        Int32.TryParse(DataStr(4), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, se.NID)
                        se.Servicetype = DataStr(5)
                        se.NomeCanale = Replace(FullStr(1), """", "")
                    End If
                    If el.ToLower.StartsWith("p:") Then
                        se.Provider = el.Remove(0, 2)
                    End If
                    ' A cached-pid entry is c: followed by six hex digits: two for the kind and
                    ' four for the value. For example, 'c:000200' gives kind 00 and 0x200 = 512 as
                    ' VideoPID. Entries of any other length are skipped, and a kind outside 00-09
                    ' is parsed but stored nowhere.
                    If el.ToLower.StartsWith("c:") Then
                        Dim temp As String = el.Remove(0, 2)
                        If temp.Length <> 6 Then Continue For
                        Dim tempType As String = temp.Substring(0, 2)
                        Dim tempPID As String = temp.Substring(2, 4)
                        Dim pid As Integer = 0
                        Int32.TryParse(tempPID, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, pid)
                        If tempType = "00" Then se.VideoPID = pid
                        If tempType = "01" Then se.AudioPID = pid
                        If tempType = "02" Then se.TeletextPID = pid
                        If tempType = "03" Then se.PCRPID = pid
                        If tempType = "04" Then se.AC3PID = pid
                        If tempType = "05" Then se.VideoType = pid
                        If tempType = "06" Then se.AudioChannel = pid
                        If tempType = "07" Then se.AC3Delay = pid
                        If tempType = "08" Then se.PCMDelay = pid
                        If tempType = "09" Then se.SubtitlePID = pid
                    End If
                    ' The f: value is hex, so 'f:41' is 65, which sets bNoSDT (bit 1) and bNew
                    ' (bit 64). The raw number goes to Flags, but the writer rebuilds f: from the
                    ' five booleans only, so other bits are not written back.
                    If el.ToLower.StartsWith("f:") Then
                        Dim temp As String = el.Remove(0, 2)
                        Dim flags As Integer = 0
                        Int32.TryParse(temp, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, flags)
                        If (flags And 1) = 1 Then se.bNoSDT = True
                        If (flags And 2) = 2 Then se.bskip = True
                        If (flags And 4) = 4 Then se.bNoPMT = True
                        If (flags And 8) = 8 Then se.blocked = True
                        If (flags And 64) = 64 Then se.bNew = True
                        se.Flags = flags
                    End If
                Next
                ' Every 's' line yields a service and the next sequential id, even one with no
                ' 's:' element.
                se.id = cntService
                w_tb_E2_Service.Add(se)
                cntService += 1
            End If
        Loop
        sr.Close()
    End Function
    ''' <summary>
    ''' Writes a version 5 header, then one 't' line per transponder and one 's' line per service in
    ''' list order. strFolder is opened as a file path, and any existing file there is overwritten.
    ''' </summary>
    Public Sub WriteLameDB5(ByVal lameDBVersion As String, ByVal strFolder As String)
        Dim strSave As String = ""
        Dim txFileDB5 As New IO.StreamWriter(strFolder)
        txFileDB5.WriteLine("eDVB services /5/")
        txFileDB5.WriteLine("# Transponders: t:dvb_namespace:transport_stream_id:original_network_id,FEPARMS")
        txFileDB5.WriteLine("#     DVBS  FEPARMS: s:frequency:symbol_rate:polarisation:fec:orbital_position:inversion:flags")
        txFileDB5.WriteLine("#     DVBS2 FEPARMS:   s:frequency:symbol_rate:polarisation:fec:orbital_position:inversion:flags:system:modulation:rolloff:pilot[,MIS/PLS:is_id:pls_code:pls_mode]")
        txFileDB5.WriteLine("#     DVBT  FEPARMS: t:frequency:bandwidth:code_rate_HP:code_rate_LP:modulation:transmission_mode:guard_interval:hierarchy:inversion:flags:system:plp_id")
        txFileDB5.WriteLine("#     DVBC  FEPARMS:   c:frequency:symbol_rate:inversion:modulation:fec_inner:flags:system")
        txFileDB5.WriteLine("#     ATSC  FEPARMS: a:frequency:inversion:modulation:flags:system")
        txFileDB5.WriteLine("# Services    : s:service_id:dvb_namespace:transport_stream_id:original_network_id:service_type:0,""service_name""[,p:provider_name][,c:cached_pid]*[,C:cached_capid]*[,f:flags]")
        For Each tr As E2_Trasponder In w_tb_E2_Trasponder
            ' Ids are formatted with {0:x4} and upper-cased, so TID 1 becomes 0001 and 0x1A2B
            ' becomes 1A2B. Values above FFFF keep their extra digits.
            strSave = "t:"
            strSave &= tr.NameSpaces & ":"
            strSave &= String.Format("{0:x4}", tr.TID).ToUpper & ":"
            strSave &= String.Format("{0:x4}", tr.NID).ToUpper
            ' The tuning part follows StandardDVB. A transponder whose StandardDVB is none of t, s
            ' or c is written with its key only.
            If tr.StandardDVB = "t" Then 'tratta trasponder di tipo dvb-t
                strSave &= ",t:"
                strSave &= tr.frequency.ToString & ":"
                strSave &= tr.bandwidth.ToString & ":"
                strSave &= tr.code_rate_HP.ToString & ":"
                strSave &= tr.code_rate_LP.ToString & ":"
                strSave &= tr.Modulation.ToString & ":"
                strSave &= tr.transmission_mode.ToString & ":"
                strSave &= tr.guard_interval.ToString & ":"
                strSave &= tr.hierarchy.ToString & ":"
                strSave &= tr.Inversion.ToString & ":"
                strSave &= tr.flags.ToString & ":"
                strSave &= tr.system.ToString & ":"
                strSave &= tr.plpid.ToString
            End If
            If tr.StandardDVB = "s" Then
                ' A satellite transponder gets the eight-field DVB-S form only when system,
                ' RollOff and pilot are all -1. Any other combination produces the twelve-field
                ' DVB-S2 form.
                If tr.system = -1 And tr.RollOff = -1 And tr.pilot = -1 Then 'tratta trasponder di tipo dvb-s
                    strSave &= ",s:"
                    strSave &= tr.frequency.ToString & ":"
                    strSave &= tr.SymRate.ToString & ":"
                    strSave &= tr.Polarization.ToString & ":"
                    strSave &= tr.FEC.ToString & ":"
                    strSave &= tr.satPos.ToString & ":"
                    strSave &= tr.Inversion.ToString & ":"
                    strSave &= tr.flags.ToString

                Else 'altrimenti il trasponder è di tipo dvb-s2
                    strSave &= ",s:"
                    strSave &= tr.frequency.ToString & ":"
                    strSave &= tr.SymRate.ToString & ":"
                    strSave &= tr.Polarization.ToString & ":"
                    strSave &= tr.FEC.ToString & ":"
                    strSave &= tr.satPos.ToString & ":"
                    strSave &= tr.Inversion.ToString & ":"
                    strSave &= tr.flags.ToString & ":"
                    strSave &= tr.system.ToString & ":"
                    strSave &= tr.Modulation.ToString & ":"
                    strSave &= tr.RollOff.ToString & ":"
                    strSave &= tr.pilot.ToString
                    ' The three stream fields are appended, colon-separated, when any of them
                    ' differs from -1, which gives the 15-field line the reader accepts.
                    If tr.input_stream_id <> -1 Or tr.pls_code <> -1 Or tr.pls_mode <> -1 Then
                        strSave &= ":"
                        strSave &= tr.input_stream_id.ToString & ":"
                        strSave &= tr.pls_code.ToString & ":"
                        strSave &= tr.pls_mode.ToString
                    End If
                End If
            End If
            If tr.StandardDVB = "c" Then 'tratta trasponder di tipo dvb-c
                strSave &= ",c:"
                strSave &= tr.frequency.ToString & ":"
                strSave &= tr.SymRate.ToString & ":"
                strSave &= tr.Inversion.ToString & ":"
                strSave &= tr.Modulation.ToString & ":"
                strSave &= tr.FEC.ToString & ":"
                strSave &= tr.flags.ToString & ":"
                strSave &= tr.system.ToString
            End If
            txFileDB5.WriteLine(strSave)
        Next
        'rewrite services
        For Each se As E2_Service In w_tb_E2_Service
            ' The service key is the hex SID, namespace, hex TID and NID, the service type and a
            ' literal 0, followed by the quoted name.
            strSave = "s:"
            strSave &= String.Format("{0:x4}", se.SID).ToUpper & ":"
            strSave &= se.NameSpaces & ":"
            strSave &= String.Format("{0:x4}", se.TID).ToUpper & ":"
            strSave &= String.Format("{0:x4}", se.NID).ToUpper & ":"
            strSave &= se.Servicetype.ToString & ":"
            strSave &= "0"
            strSave &= ",""" & se.NomeCanale & """"
            ' Optional entries follow in a fixed order: the provider if non-empty, then each c:
            ' kind 00-09 whose value is not -1, then f:. A VideoPID of 512 writes ',c:000200', the
            ' inverse of the reader's split.
            If Not String.IsNullOrEmpty(se.Provider) Then strSave &= ",p:" & se.Provider
            If se.VideoPID <> -1 Then strSave &= ",c:00" & String.Format("{0:x4}", se.VideoPID).ToUpper
            If se.AudioPID <> -1 Then strSave &= ",c:01" & String.Format("{0:x4}", se.AudioPID).ToUpper
            If se.TeletextPID <> -1 Then strSave &= ",c:02" & String.Format("{0:x4}", se.TeletextPID).ToUpper
            If se.PCRPID <> -1 Then strSave &= ",c:03" & String.Format("{0:x4}", se.PCRPID).ToUpper
            If se.AC3PID <> -1 Then strSave &= ",c:04" & String.Format("{0:x4}", se.AC3PID).ToUpper
            ' Video type is also left out when it is 0, so a stored 0 is not written as an
            ' explicit c:05 entry.
            If se.VideoType <> -1 And se.VideoType <> 0 Then strSave &= ",c:05" & String.Format("{0:x4}", se.VideoType).ToUpper
            If se.AudioChannel <> -1 Then strSave &= ",c:06" & String.Format("{0:x4}", se.AudioChannel).ToUpper
            If se.AC3Delay <> -1 Then strSave &= ",c:07" & String.Format("{0:x4}", se.AC3Delay).ToUpper
            If se.PCMDelay <> -1 Then strSave &= ",c:08" & String.Format("{0:x4}", se.PCMDelay).ToUpper
            If se.SubtitlePID <> -1 Then strSave &= ",c:09" & String.Format("{0:x4}", se.SubtitlePID).ToUpper
            ' Flags are rebuilt from the booleans. bNoSDT and bNew give 1 Or 64 = 65, written as
            ' f:0041. With no flag set, the f: entry is omitted.
            Dim flags As Integer = 0
            If se.bNoSDT Then flags = flags Or 1
            If se.bskip Then flags = flags Or 2
            If se.bNoPMT Then flags = flags Or 4
            If se.blocked Then flags = flags Or 8
            If se.bNew Then flags = flags Or 64
            If flags <> 0 Then strSave &= ",f:" & String.Format("{0:x4}", flags).ToUpper
            txFileDB5.WriteLine(strSave)
        Next
        ' Closing flushes the writer's buffer; until then the last lines may not have reached the
        ' file.
        txFileDB5.Close()
        txFileDB5.Dispose()
    End Sub

    ''' <summary>
    ''' Reading replaces both lists before the label reports success. A line with too few fields
    ''' raises an IndexOutOfRangeException out of ReadLameDB5, which leaves the lists partly filled
    ''' and the label unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Call ReadLameDB5(OpenFileDialog1.FileName)
        Label1.Text = "Lettura effettuata"
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Saves whatever the two lists currently hold. Saving before any read writes only the header
    ''' unless the lists were filled elsewhere.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Call WriteLameDB5(5, SaveFileDialog1.FileName)
        Label1.Text = "Scrittura effettuata"
    End Sub

End Class
