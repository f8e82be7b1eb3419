' Loads the receiver's channel database into the module's shared lists. ReadLameDB parses either
' the text file lamedb (when asked for "V4") or the line-based lamedb5 (when asked for "V5"). It
' appends one E2_Trasponder per transponder to w_tb_E2_Trasponder and one E2_Service per service
' to w_tb_E2_Service, giving each a running id. ReadLameDB only appends to those lists and never
' clears them. ReadBouquets zeroes the module counters idPreferiti and idBouquet, then walks
' bouquets.tv and bouquets.radio and passes every user bouquet file they list to ReadBouquet.
Imports System.IO
Imports System.Globalization

Partial Module Modulo_Enigma2

    ''' <summary>
    ''' Returns False only when the V4 transponder section is too short to trim. Any other version
    ''' string skips both branches and returns True. Errors from file access or CInt conversions are
    ''' not caught here, so they reach the caller.
    ''' </summary>
    Function ReadLameDB(ByVal lameDBVersion As String, ByVal wpath As String) As Boolean

        If lameDBVersion = "V4" Then

            Dim filelamedb As String

            ' The whole file is read at once; the transponder and service sections are then cut
            ' out of this single string by searching for their keywords.
            filelamedb = File.ReadAllText(Path.Combine(wpath, "lamedb"))

            Dim lameDBtable As New Hashtable

            Dim lameDBVersiondaFile As Integer

            ' The header decides the transponder layout further down. Version 4 has an extra field
            ' at index 6 that shifts every later field by one. A version 3 header, or any other
            ' header (0), takes the shorter layout.
            If filelamedb.StartsWith("eDVB services /4/") = True Then
                lameDBVersiondaFile = 4
            ElseIf filelamedb.StartsWith("eDVB services /3/") = True Then
                lameDBVersiondaFile = 3
            Else
                lameDBVersiondaFile = 0
            End If

            ' Running transponder id, starting at 0 and advanced only after a successful Add.
            Dim id As Integer = 0

            '== Load Transponders

            Dim startA As Integer = filelamedb.IndexOf("transponders")
            ' endA is the first "end" after the keyword; the length adds 4, so the substring runs
            ' through "end" and the one character after it.
            Dim endA As Integer = filelamedb.IndexOf("end", startA)
            Dim ListOfTrasAndServ As String = filelamedb.Substring(startA, (endA - startA) + 4)

            Dim ListOfTrasponders As String = ListOfTrasAndServ
            ' Drops the 12 characters of "transponders" plus its line break, leaving the first
            ' transponder block at the start.
            ListOfTrasponders = ListOfTrasponders.Remove(0, 13)

            ' Guards the next Remove: with fewer than five characters left there is nothing to
            ' trim, so the method reports failure before anything is added to the lists.
            If (ListOfTrasponders.Length - 5) < 0 Then Return False

            ' Cuts the last five characters: the "end" marker, the character just before it and
            ' the one after it. Only the slash-terminated blocks remain.
            ListOfTrasponders = ListOfTrasponders.Remove(ListOfTrasponders.Length - 5, 5)
            ' Tabs are stripped so the indented parameter line of each block splits cleanly on
            ' spaces below.
            ListOfTrasponders = ListOfTrasponders.Replace(vbTab, String.Empty)


            ' Each block ends with a "/", so splitting on "/" yields one chunk per transponder.
            ' Distinct drops chunks whose text repeats exactly, and empty chunks are skipped by
            ' the check below.
            Dim outputTP As String() = ListOfTrasponders.Split({"/"c}, StringSplitOptions.None)

            For Each ds As String In outputTP.Distinct

                If ds <> String.Empty Then

                    ' Removing empty entries discards the blank line left after the previous
                    ' slash. Index 0 is then the namespace:tid:nid line and index 1 the parameter
                    ' line.
                    Dim ListTrasponder As String() = ds.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

                    Dim OneTrasponder As New E2_Trasponder

                    Dim openTS As String() = ListTrasponder(0).Split({":"c}, StringSplitOptions.None)

                    ' Example: "c00000" becomes "00C00000". TID and NID are hex, and a field that
                    ' fails to parse is stored as 0, because TryParse writes 0 on failure.
                    Dim NeSp As String = openTS(0).ToUpper.PadLeft(8, "0"c)
                    OneTrasponder.NameSpaces = NeSp
                    Dim TID As Integer
                    Integer.TryParse(openTS(1), NumberStyles.HexNumber, CultureInfo.InvariantCulture, TID)
                    OneTrasponder.TID = TID
                    Dim NID As Integer
                    Integer.TryParse(openTS(2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, NID)
                    OneTrasponder.NID = NID

                    ' The parameter line is a type letter, a space, then colon-separated values,
                    ' so index 0 is the delivery type and index 1 the values.
                    Dim s_t_c_d As String() = ListTrasponder(1).Split({" "c}, StringSplitOptions.None)

                    ' A type token of "sss" skips every field read in this block, so such a
                    ' transponder is stored with only namespace, TID and NID.
                    If s_t_c_d(0) <> "sss" Then
                        Dim openRest_s As String() = s_t_c_d(1).Split({":"c}, StringSplitOptions.None)

                        ' Indices 0 to 3 are frequency, symbol rate, polarization and FEC for
                        ' every type. CInt throws on a non-numeric value, and nothing in this
                        ' method catches it.
                        Dim frequency As Integer = CInt(openRest_s(0))
                        OneTrasponder.frequency = frequency

                        Dim SymRate As Integer = CInt(openRest_s(1))
                        OneTrasponder.SymRate = SymRate
                        Dim Polarization As Integer = CInt(openRest_s(2))
                        OneTrasponder.Polarization = Polarization
                        Dim FEC As Integer = CInt(openRest_s(3))
                        OneTrasponder.FEC = FEC

                        OneTrasponder.StandardDVB = s_t_c_d(0)

                        If s_t_c_d(0) = "s" Then

                            ' Only satellite lines take satPos from index 4 of the file.
                            Dim Position As Integer = CInt(openRest_s(4))
                            OneTrasponder.satPos = Position

                        ElseIf s_t_c_d(0) = "t" Then

                            ' Terrestrial entries get the fixed satPos 8888 instead of a file
                            ' value. Their frequency is divided by 1000 and truncated; for
                            ' example, 474000000 becomes 474000.
                            Dim Position As Integer = 8888
                            wCampoSingle = OneTrasponder.frequency
                            OneTrasponder.frequency = Math.Truncate(wCampoSingle / 1000)
                            OneTrasponder.satPos = Position
                        End If

                        ' Cable and "d" entries likewise get the fixed values 7777 and 6666; index
                        ' 4 of the file is not used for them.
                        If s_t_c_d(0) = "c" Then
                            Dim Position As Integer = 7777
                            OneTrasponder.satPos = Position
                        End If

                        If s_t_c_d(0) = "d" Then
                            Dim Position As Integer = 6666
                            OneTrasponder.satPos = Position
                        End If

                        ' Inversion sits at index 5 in both layouts and is read for every type
                        ' after the type-specific handling.
                        Dim Inversion As Integer = CInt(openRest_s(5))
                        OneTrasponder.Inversion = Inversion

                        ' Version 4 layout: TrasponderFlag at index 6, then StandardTrasm,
                        ' Modulation, RollOff, pilot, input_stream_id, pls_code and pls_mode at 7
                        ' to 13.
                        If lameDBVersiondaFile = 4 Then

                            ' Each trailing field is optional and read only when the split
                            ' produced enough parts; on shorter lines the remaining properties are
                            ' left untouched.
                            If openRest_s.Length > 6 Then
                                Dim openRest_i As String = openRest_s(6)
                                Dim TrasponderFlag As Integer = -1
                                Integer.TryParse(openRest_i, TrasponderFlag)
                                OneTrasponder.TrasponderFlag = TrasponderFlag
                            End If
                            If openRest_s.Length > 7 Then
                                Dim openRest_i As String = openRest_s(7)
                                Dim StandardTrasm As Integer = 0
                                Integer.TryParse(openRest_i, StandardTrasm)
                                OneTrasponder.StandardTrasm = StandardTrasm
                            End If
                            If openRest_s.Length > 8 Then
                                Dim openRest_i As String = openRest_s(8)
                                Dim Modulation As Integer = 0
                                Integer.TryParse(openRest_i, Modulation)
                                OneTrasponder.Modulation = Modulation
                            End If
                            If openRest_s.Length > 9 Then
                                Dim openRest_i As String = openRest_s(9)
                                Dim RollOff As Integer = -1
                                Integer.TryParse(openRest_i, RollOff)
                                OneTrasponder.RollOff = RollOff
                            End If
                            If openRest_s.Length > 10 Then
                                Dim openRest_i As String = openRest_s(10)
                                Dim pilot As Integer = -1
                                Integer.TryParse(openRest_i, pilot)
                                OneTrasponder.pilot = pilot
                            End If
                            If openRest_s.Length > 11 Then
                                Dim openRest_i As String = openRest_s(11)
                                Dim input_stream As Integer = -1
                                Integer.TryParse(openRest_i, input_stream)
                                OneTrasponder.input_stream_id = input_stream
                            End If
                            If openRest_s.Length > 12 Then
                                Dim openRest_i As String = openRest_s(12)
                                Dim pls_code As Integer = -1
                                Integer.TryParse(openRest_i, pls_code)
                                OneTrasponder.pls_code = pls_code
                            End If
                            If openRest_s.Length > 13 Then
                                Dim openRest_i As String = openRest_s(13)
                                Dim pls_mode As Integer = -1
                                Integer.TryParse(openRest_i, pls_mode)
                                OneTrasponder.pls_mode = pls_mode
                            End If

                        Else
                            ' Without the version 4 flag field, the same properties are read one
                            ' index earlier: StandardTrasm at 6 through pls_mode at 12.
                            If openRest_s.Length > 6 Then
                                Dim openRest_i As String = openRest_s(6)
                                Dim StandardTrasm As Integer = 0
                                Integer.TryParse(openRest_i, StandardTrasm)
                                OneTrasponder.StandardTrasm = StandardTrasm
                            End If
                            If openRest_s.Length > 7 Then
                                Dim openRest_i As String = openRest_s(7)
                                Dim Modulation As Integer = 0
                                Integer.TryParse(openRest_i, Modulation)
                                OneTrasponder.Modulation = Modulation
                            End If
                            If openRest_s.Length > 8 Then
                                Dim openRest_i As String = openRest_s(8)
                                Dim RollOff As Integer = -1
                                Integer.TryParse(openRest_i, RollOff)
                                OneTrasponder.RollOff = RollOff
                            End If
                            If openRest_s.Length > 9 Then
                                Dim openRest_i As String = openRest_s(9)
                                Dim pilot As Integer = -1
                                Integer.TryParse(openRest_i, pilot)
                                OneTrasponder.pilot = pilot
                            End If
                            If openRest_s.Length > 10 Then
                                Dim openRest_i As String = openRest_s(10)
                                Dim input_stream As Integer = -1
                                Integer.TryParse(openRest_i, input_stream)
                                OneTrasponder.input_stream_id = input_stream
                            End If
                            If openRest_s.Length > 11 Then
                                Dim openRest_i As String = openRest_s(11)
                                Dim pls_code As Integer = -1
                                Integer.TryParse(openRest_i, pls_code)
                                OneTrasponder.pls_code = pls_code
                            End If
                            If openRest_s.Length > 12 Then
                                Dim openRest_i As String = openRest_s(12)
                                Dim pls_mode As Integer = -1
                                Integer.TryParse(openRest_i, pls_mode)
                                OneTrasponder.pls_mode = pls_mode
                            End If

                        End If

                    End If

                    ' Terrestrial blocks are parsed again from the raw parameter line. Frequency
                    ' is re-read from the file before dividing, so it ends up divided by 1000
                    ' once, not twice.
                    If s_t_c_d(0) = "t" Then
                        Dim openRest_s As String() = s_t_c_d(1).Split({":"c}, StringSplitOptions.None)
                        wCampoSingle = CInt(openRest_s(0))
                        OneTrasponder.frequency = Math.Truncate(wCampoSingle / 1000)
                        Dim SymRate As Integer = CInt(openRest_s(1))
                        OneTrasponder.SymRate = SymRate
                        Dim Polarization As Integer = CInt(openRest_s(2))
                        OneTrasponder.Polarization = Polarization
                        Dim FEC As Integer = CInt(openRest_s(3))
                        OneTrasponder.FEC = FEC
                        Dim Inversion As Integer = CInt(openRest_s(5))
                        OneTrasponder.Inversion = Inversion
                    End If

                    ' id is assigned before Add and advanced only after Add succeeds. If Add
                    ' throws, the transponder is left out and the next one reuses the same id.
                    Try
                        OneTrasponder.id = id
                        w_tb_E2_Trasponder.Add(OneTrasponder)
                        id += 1
                    Catch
                    End Try

                End If
            Next

            '== Load of Services

            id = 1

            ' The search starts at index 12 to step past "services" in the header "eDVB services
            ' /4/", where it sits at index 5. Service ids restart at 1 here, while transponder ids
            ' began at 0.
            startA = filelamedb.IndexOf("services", 12)
            endA = filelamedb.IndexOf(vbLf & "end", startA)
            ' Remove(0, 9) drops "services" and its line break. The text up to the line feed
            ' before "end" is split with None, so no line is dropped from the grouping.
            Dim ListOfServices() As String = filelamedb.Substring(startA, endA - startA).Remove(0, 9).Split({ControlChars.Lf}, StringSplitOptions.None)

            ' Each service takes three consecutive lines: reference, name, then comma-separated
            ' extras. The bound Length - 3 keeps i + 2 in range, and the i += 2 at the end of the
            ' body, plus the loop's own step, moves i forward by three per service.
            For i = 0 To ListOfServices.Length - 3

                ' Reference fields are SID, namespace, TID and NID in hex, then service type and
                ' service number in decimal. Example: "0001:a80000:0003:0001:1:0" gives SID 1,
                ' namespace "00A80000", TID 3, NID 1 and type 1.
                Dim a As String() = ListOfServices(i).Split({":"c}, StringSplitOptions.None)

                Dim SID As Integer
                Integer.TryParse(a(0), NumberStyles.HexNumber, CultureInfo.InvariantCulture, SID)

                Dim NeSp As String = a(1).ToUpper.PadLeft(8, "0"c)

                Dim TID As Integer
                Integer.TryParse(a(2).ToString, NumberStyles.HexNumber, CultureInfo.InvariantCulture, TID)

                Dim NID As Integer
                Integer.TryParse(a(3).ToString, NumberStyles.HexNumber, CultureInfo.InvariantCulture, NID)

                Dim oneService As New E2_Service

                oneService.NameSpaces = NeSp
                oneService.SID = SID
                oneService.NID = NID
                oneService.TID = TID

                ' Service type and number use plain decimal parsing, and a value that does not
                ' parse becomes 0.
                Dim ServiceTypeOpen As String = a(4)
                Dim ServiceTypeClose As Integer = 0
                Integer.TryParse(ServiceTypeOpen, ServiceTypeClose)
                oneService.Servicetype = ServiceTypeClose


                Dim ServiceNumber As Integer
                Integer.TryParse(a(5), ServiceNumber)

                oneService.ServiceNumber = ServiceNumber


                ' The second line of the group is stored verbatim as the channel name, with no
                ' trimming.
                Dim NameChannel As String = ListOfServices(i + 1)
                oneService.NomeCanale = NameChannel


                Dim strCAppID As String = ListOfServices(i + 2)
                ' Empty pieces between commas are dropped; each remaining piece is told apart by
                ' its two-character prefix, checked case-sensitively here.
                Dim ListOfStrCAppID As String() = strCAppID.Split({","c}, StringSplitOptions.RemoveEmptyEntries)

                For Each CAppID As String In ListOfStrCAppID

                    ' Yields to the Windows Forms message loop once per extra entry, so the UI
                    ' keeps responding during a long load.
                    Application.DoEvents()

                    ' If several "p:" entries appear, the last one wins, since each overwrites
                    ' Provider; the same holds for repeated cached PID kinds.
                    If CAppID.StartsWith("p:") Then
                        'provider
                        Dim ProvInfo As String = CAppID.Remove(0, 2)
                        oneService.Provider = ProvInfo
                    End If

                    If CAppID.StartsWith("c:") Then

                        'cached pids

                        Dim ListCPID As String = CAppID.Remove(0, 2)

                        ' A cached PID entry must be exactly six characters after "c:": two for
                        ' the kind and four hex digits for the value. Any other length skips to
                        ' the next entry and leaves the service unchanged.
                        If ListCPID.Length <> 6 Then
                            Continue For
                        End If

                        ' Example: "c:0000a0" gives kind "00" and value 0xA0 = 160, stored as
                        ' VideoPID. Kinds outside "00" to "09" match no branch and are ignored.
                        Dim type_Cpid As String = ListCPID.Substring(0, 2)
                        Dim value_Cpid As String = ListCPID.Substring(2, 4)

                        Dim IntValueCpid As Integer = 0
                        Integer.TryParse(value_Cpid, NumberStyles.HexNumber, CultureInfo.InvariantCulture, IntValueCpid)

                        'videopid
                        If type_Cpid = "00" Then
                            oneService.VideoPID = IntValueCpid
                        End If
                        'audiopid
                        If type_Cpid = "01" Then
                            oneService.AudioPID = IntValueCpid
                        End If
                        'teletext
                        If type_Cpid = "02" Then
                            oneService.TeletextPID = IntValueCpid
                        End If
                        'pcrpid
                        If type_Cpid = "03" Then
                            oneService.PCRPID = IntValueCpid
                        End If
                        'ac3pid
                        If type_Cpid = "04" Then
                            oneService.AC3PID = IntValueCpid
                        End If
                        'videotype
                        If type_Cpid = "05" Then
                            oneService.VideoType = IntValueCpid
                        End If
                        'audiochannel
                        If type_Cpid = "06" Then
                            oneService.AudioChannel = IntValueCpid
                        End If
                        'ac3delay
                        If type_Cpid = "07" Then
                            oneService.AC3Delay = IntValueCpid
                        End If
                        'pcmdelay
                        If type_Cpid = "08" Then
                            oneService.PCMDelay = IntValueCpid
                        End If
                        'subtitled
                        If type_Cpid = "09" Then
                            oneService.SubtitlePID = IntValueCpid
                        End If
                    End If

                    If CAppID.StartsWith("f:") Then

                        ' Flags are hex, and each tested bit only ever sets its Boolean to True.
                        ' Example: "f:41" is 65 = 64 + 1, so bNoSDT and bNew are set, and Flags
                        ' keeps 65, including any bits not tested here.
                        Dim FlagsHex = CAppID.Remove(0, 2)
                        Dim FlagsInt = 0
                        Integer.TryParse(FlagsHex, NumberStyles.HexNumber, CultureInfo.InvariantCulture, FlagsInt)

                        If (FlagsInt And 1) = 1 Then oneService.bNoSDT = True
                        If (FlagsInt And 2) = 2 Then oneService.bskip = True
                        If (FlagsInt And 4) = 4 Then oneService.bNoPMT = True
                        If (FlagsInt And 8) = 8 Then oneService.blocked = True
                        If (FlagsInt And 64) = 64 Then oneService.bNew = True

                        oneService.Flags = FlagsInt

                    End If
                Next


                ' Same pattern as transponders: a failed Add skips the service and leaves id
                ' unchanged for the next one.
                Try
                    oneService.id = id
                    w_tb_E2_Service.Add(oneService)
                    id += 1
                Catch
                End Try

                oneService = Nothing
                ' Together with the For step, this moves past the name and extras lines to the
                ' next reference line.
                i += 2

            Next

        End If

        ' V5 reads lamedb5 one line at a time. Each line names its kind by its first character, so
        ' transponder and service lines may come in any order and are added as they are met.
        If lameDBVersion = "V5" Then

            Dim StringDaRegLamedb5 As String = ""
            Dim T_S_Val As String = ""
            Dim ListOfTrasAndServ As String()
            Dim ListOfDecode As String()
            Dim ListOfDecode_2 As String()
            ' In this format both id counters start at 0 and advance after every Add.
            Dim id_Trasp As Integer = 0
            Dim id_Serv As Integer = 0
            Using reader As New StreamReader(wpath + "/lamedb5")

            Do Until reader.EndOfStream
                StringDaRegLamedb5 = reader.ReadLine()

                'prima carattere che rappresenta il tipo di registrazione
                'transponder (t) o service (s)
                T_S_Val = Mid(StringDaRegLamedb5, 1, 1).ToLower
                'esclude i commenti
                If T_S_Val = "#" Then Continue Do

                If T_S_Val = "t" Then

                    Dim OneTrasponder As New E2_Trasponder

                    ' The key before the first comma is colon-separated, with the namespace at
                    ' index 1, TID at 2 and NID at 3; the tuning data follows the comma.
                    ListOfTrasAndServ = Split(StringDaRegLamedb5, ",")
                    ListOfDecode = Split(ListOfTrasAndServ(0), ":")

                    ' As in V4, the namespace is upper-cased and padded to 8 characters, the form the
                    ' bouquet and blacklist readers give it for their lookups.
                    OneTrasponder.NameSpaces = ListOfDecode(1).ToUpper.PadLeft(8, "0"c)
                    ' Passing the properties ByRef lets TryParse write into them through VB's
                    ' copy-back; a hex value that does not parse leaves 0.
                    Integer.TryParse(ListOfDecode(2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, OneTrasponder.TID)
                    Integer.TryParse(ListOfDecode(3), NumberStyles.HexNumber, CultureInfo.InvariantCulture, OneTrasponder.NID)

                    'vede in quanto parti puo essere suddiviso il dati decodificato
                    ListOfDecode_2 = Split(ListOfTrasAndServ(1), ":")

                    ' Terrestrial fields at 1 to 8 are read unconditionally; a line with more than
                    ' nine parts is read through index 12. Unlike V4, the frequency is stored as
                    ' given, not divided by 1000.
                    If ListOfDecode_2(0).ToLower = "t" Then
                        'transponder Terrestre
                        OneTrasponder.frequency = ListOfDecode_2(1)
                        OneTrasponder.bandwidth = ListOfDecode_2(2)
                        OneTrasponder.code_rate_HP = ListOfDecode_2(3)
                        OneTrasponder.code_rate_LP = ListOfDecode_2(4)
                        OneTrasponder.Modulation = ListOfDecode_2(5)
                        OneTrasponder.transmission_mode = ListOfDecode_2(6)
                        OneTrasponder.guard_interval = ListOfDecode_2(7)
                        OneTrasponder.hierarchy = ListOfDecode_2(8)
                        If ListOfDecode_2.Length > 9 Then
                            OneTrasponder.Inversion = ListOfDecode_2(9)
                            OneTrasponder.flags = ListOfDecode_2(10)
                            OneTrasponder.system = ListOfDecode_2(11)
                            OneTrasponder.plpid = ListOfDecode_2(12)
                        End If
                        OneTrasponder.StandardDVB = "t"
                        OneTrasponder.satPos = 8888

                        ' An id is given only when a branch actually adds the transponder; lines
                        ' whose type letter or part count match no branch are not stored and use
                        ' no id.
                        OneTrasponder.id = id_Trasp
                        w_tb_E2_Trasponder.Add(OneTrasponder)
                        id_Trasp += 1
                    End If

                    ' Satellite lines are told apart by part count. Eight parts is the short form:
                    ' position at index 5 and flags at index 7.
                    If ListOfDecode_2(0).ToLower = "s" And ListOfDecode_2.Length = 8 Then
                        'transponder Satellite normale
                        OneTrasponder.frequency = ListOfDecode_2(1)
                        OneTrasponder.SymRate = ListOfDecode_2(2)
                        OneTrasponder.Polarization = ListOfDecode_2(3)
                        OneTrasponder.FEC = ListOfDecode_2(4)
                        OneTrasponder.satPos = ListOfDecode_2(5)
                        OneTrasponder.Inversion = ListOfDecode_2(6)
                        OneTrasponder.flags = ListOfDecode_2(7)

                        OneTrasponder.StandardDVB = "s"

                        OneTrasponder.id = id_Trasp
                        w_tb_E2_Trasponder.Add(OneTrasponder)
                        id_Trasp += 1
                    End If

                    ' Twelve-part lines add system, modulation, roll-off and pilot at 8 to 11;
                    ' fifteen-part lines also carry input stream id, PLS code and PLS mode at 12
                    ' to 14.
                    If ListOfDecode_2(0).ToLower = "s" And ListOfDecode_2.Length = 12 Or ListOfDecode_2.Length = 15 Then
                        'transponder Satellite normale
                        OneTrasponder.frequency = ListOfDecode_2(1)
                        OneTrasponder.SymRate = ListOfDecode_2(2)
                        OneTrasponder.Polarization = ListOfDecode_2(3)
                        OneTrasponder.FEC = ListOfDecode_2(4)
                        OneTrasponder.satPos = ListOfDecode_2(5)
                        OneTrasponder.Inversion = ListOfDecode_2(6)
                        OneTrasponder.flags = ListOfDecode_2(7)
                        OneTrasponder.system = ListOfDecode_2(8)
                        OneTrasponder.Modulation = ListOfDecode_2(9)
                        OneTrasponder.RollOff = ListOfDecode_2(10)
                        OneTrasponder.pilot = ListOfDecode_2(11)
                        If ListOfDecode_2.Length = 15 Then
                            OneTrasponder.input_stream_id = ListOfDecode_2(12)
                            OneTrasponder.pls_code = ListOfDecode_2(13)
                            OneTrasponder.pls_mode = ListOfDecode_2(14)
                        End If

                        OneTrasponder.StandardDVB = "s"

                        OneTrasponder.id = id_Trasp
                        w_tb_E2_Trasponder.Add(OneTrasponder)
                        id_Trasp += 1
                    End If

                    ' Cable field order differs from satellite: inversion, modulation and FEC
                    ' follow the symbol rate, then flags and system; satPos is the fixed 7777, as
                    ' in V4.
                    If ListOfDecode_2(0).ToLower = "c" Then
                        'transponder cavo
                        OneTrasponder.frequency = ListOfDecode_2(1)
                        OneTrasponder.SymRate = ListOfDecode_2(2)
                        OneTrasponder.Inversion = ListOfDecode_2(3)
                        OneTrasponder.Modulation = ListOfDecode_2(4)
                        OneTrasponder.FEC = ListOfDecode_2(5)
                        OneTrasponder.flags = ListOfDecode_2(6)
                        OneTrasponder.system = ListOfDecode_2(7)
                        OneTrasponder.satPos = 7777
                        OneTrasponder.StandardDVB = "c"

                        OneTrasponder.id = id_Trasp
                        w_tb_E2_Trasponder.Add(OneTrasponder)
                        id_Trasp += 1
                    End If

                End If

                If T_S_Val = "s" Then

                    Dim OneService As New E2_Service

                    ' The pieces are scanned after splitting on commas, so the order of the s:,
                    ' p:, c: and f: pieces does not matter, while the name is taken by position
                    ' from the second piece.
                    ListOfTrasAndServ = Split(StringDaRegLamedb5, ",")

                    For Each ValoreDecode As String In ListOfTrasAndServ
                        ' Prefix checks in this format lower-case the piece first, so "S:" or "P:"
                        ' match as well.
                        If ValoreDecode.ToLower.StartsWith("s:") Then
                            'dati ssid
                            ListOfDecode = Split(ValoreDecode, ":")

                            ' The s: piece holds SID, namespace, TID and NID in hex, and the
                            ' service type at index 5, which is assigned without explicit parsing.
                            Integer.TryParse(ListOfDecode(1), NumberStyles.HexNumber, CultureInfo.InvariantCulture, OneService.SID)
                            OneService.NameSpaces = ListOfDecode(2).ToUpper.PadLeft(8, "0"c)
                            Integer.TryParse(ListOfDecode(3), NumberStyles.HexNumber, CultureInfo.InvariantCulture, OneService.TID)
                            Integer.TryParse(ListOfDecode(4), NumberStyles.HexNumber, CultureInfo.InvariantCulture, OneService.NID)
                            OneService.Servicetype = ListOfDecode(5)

                            ' Every double-quote character is removed from the name, not only the
                            ' surrounding pair.
                            OneService.NomeCanale = Replace(ListOfTrasAndServ(1), Chr(34), "")
                        End If

                        If ValoreDecode.ToLower.StartsWith("p:") Then
                            OneService.Provider = ValoreDecode.Remove(0, 2)
                        End If

                        If ValoreDecode.ToLower.StartsWith("c:") Then

                            'cached pids

                            Dim ListCPID As String = ValoreDecode.Remove(0, 2)

                            If ListCPID.Length <> 6 Then
                                Continue For
                            End If

                            Dim type_Cpid As String = ListCPID.Substring(0, 2)
                            Dim value_Cpid As String = ListCPID.Substring(2, 4)

                            Dim IntValueCpid As Integer = 0
                            Integer.TryParse(value_Cpid, NumberStyles.HexNumber, CultureInfo.InvariantCulture, IntValueCpid)

                            'videopid
                            If type_Cpid = "00" Then
                                OneService.VideoPID = IntValueCpid
                            End If
                            'audiopid
                            If type_Cpid = "01" Then
                                OneService.AudioPID = IntValueCpid
                            End If
                            'teletext
                            If type_Cpid = "02" Then
                                OneService.TeletextPID = IntValueCpid
                            End If
                            'pcrpid
                            If type_Cpid = "03" Then
                                OneService.PCRPID = IntValueCpid
                            End If
                            'ac3pid
                            If type_Cpid = "04" Then
                                OneService.AC3PID = IntValueCpid
                            End If
                            'videotype
                            If type_Cpid = "05" Then
                                OneService.VideoType = IntValueCpid
                            End If
                            'audiochannel
                            If type_Cpid = "06" Then
                                OneService.AudioChannel = IntValueCpid
                            End If
                            'ac3delay
                            If type_Cpid = "07" Then
                                OneService.AC3Delay = IntValueCpid
                            End If
                            'pcmdelay
                            If type_Cpid = "08" Then
                                OneService.PCMDelay = IntValueCpid
                            End If
                            'subtitled
                            If type_Cpid = "09" Then
                                OneService.SubtitlePID = IntValueCpid
                            End If

                        End If

                        If ValoreDecode.ToLower.StartsWith("f:") Then

                            Dim FlagsHex = ValoreDecode.Remove(0, 2)
                            Dim FlagsInt = 0
                            Integer.TryParse(FlagsHex, NumberStyles.HexNumber, CultureInfo.InvariantCulture, FlagsInt)

                            If (FlagsInt And 1) = 1 Then OneService.bNoSDT = True
                            If (FlagsInt And 2) = 2 Then OneService.bskip = True
                            If (FlagsInt And 4) = 4 Then OneService.bNoPMT = True
                            If (FlagsInt And 8) = 8 Then OneService.blocked = True
                            If (FlagsInt And 64) = 64 Then OneService.bNew = True

                            OneService.Flags = FlagsInt
                        End If

                    Next

                    ' Every "s" line is added, even one without an s: piece, in which case the
                    ' service keeps its defaults apart from any p:, c: or f: data.
                    OneService.id = id_Serv
                    w_tb_E2_Service.Add(OneService)
                    id_Serv += 1

                End If

            Loop
            End Using

        End If

        ' Reached after V4, V5 or any other version string alike.
        Return True

    End Function

    ''' <summary>
    ''' Returns True after both index files are processed. Anything thrown, including inside
    ''' ReadBouquet, shows an error dialog, returns False and stops the remaining bouquet files from
    ''' being read.
    ''' </summary>
    Function ReadBouquets(ByVal strFolder As String) As Boolean

        'resetta le variabili

        idPreferiti = 0
        ' These module counters are zeroed before any bouquet file is read, so each call starts
        ' them from 0.
        idBouquet = 0

        Try

            Dim data As String()

            ' A missing index file is skipped silently; the .tv list is processed before the
            ' .radio list.
            If File.Exists(Path.Combine(strFolder, "bouquets.tv")) Then

                data = File.ReadAllLines(Path.Combine(strFolder, "bouquets.tv"))
                For Each str As String In data
                    If str.StartsWith("#SERVICE") Then
                        ' The file name is cut from "userbouquet" to the last ".tv", with +3
                        ' covering the extension. Example: from FROM BOUQUET
                        ' "userbouquet.favourites.tv" ORDER BY bouquet it takes
                        ' userbouquet.favourites.tv, resolved in the same folder.
                        Dim Start As Integer = str.IndexOf("userbouquet")
                        Dim Finish As Integer = str.LastIndexOf(".tv")
                        If Finish <> -1 And Start <> -1 Then
                            Dim FileBouq As String = str.Substring(Start, (Finish - Start) + 3)
                            ReadBouquet(Path.Combine(strFolder, FileBouq))
                        End If
                    End If
                Next
            End If

            If File.Exists(Path.Combine(strFolder, "bouquets.radio")) Then
                data = File.ReadAllLines(Path.Combine(strFolder, "bouquets.radio"))
                For Each str As String In data
                    If str.StartsWith("#SERVICE") Then
                        Dim Start As Integer = str.IndexOf("userbouquet")
                        Dim Finish As Integer = str.LastIndexOf(".radio")
                        If Finish <> -1 And Start <> -1 Then
                            ' Same extraction for radio, with +6 for the length of ".radio".
                            Dim FileBouq As String = str.Substring(Start, (Finish - Start) + 6)
                            ReadBouquet(Path.Combine(strFolder, FileBouq))
                        End If
                    End If
                Next
            End If

            Return True

        Catch ex As Exception
            ' Inside this Catch, Err.Description carries the caught exception's message, shown
            ' after msg034 in the dialog.
            Dim _f As New frmMessageBox("Display", messageIcon.Critical, msg034 & vbLf & "file : buoquet - " & Err.Description)
            _f.ShowDialog()
            Return False
        End Try

    End Function

End Module
