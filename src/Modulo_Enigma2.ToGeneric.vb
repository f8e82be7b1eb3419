' Converts the Enigma2 tables held at module level (services, transponders, satellite entries,
' favourites) into the program's generic channel, favourite and satellite lists. E2_to_Generic
' does this in a fixed order. It first builds ListaCanali rows by joining services to transponders
' and appends IPTV favourites. It then joins favourites against that freshly filled channel list
' to make ListaPreferiti rows, so the channel steps must run first. Last, it builds ListaSatelliti
' rows from transponders, adds one IPTV entry and adds satellite entries that match no
' transponder. Numeric codes become text through the wtb_E2_* lookup tables, and every result is
' appended to the w_tb_* lists without clearing them first.
Partial Module Modulo_Enigma2


    ''' <summary>
    ''' lameDBVersion only matters for rows at position 8888, where "V4" and "V5" fill the
    ''' terrestrial fields; any other value leaves those fields unset.
    ''' </summary>
    Sub E2_to_Generic(lameDBVersion As String)
        ' eSat and custName cache the last satellite position and its display name, so the name
        ' lookup runs only when the position changes from one service to the next.
        Dim eSat = 0
        Dim custName = ""
        ' Each service is paired with the first transponder that has the same NID, TID and
        ' namespace, or with Nothing if none matches. The loop reads tb_tras without a check, so
        ' every service needs a matching transponder.
        Dim JoinSatPos = From tb1 In w_tb_E2_Service
                         Group Join tb2 In w_tb_E2_Trasponder
                             On tb1.NID Equals tb2.NID And tb1.TID Equals tb2.TID And tb1.NameSpaces Equals tb2.NameSpaces
                             Into tbList = FirstOrDefault()
                         Select tb_serv = tb1, tb_tras = tbList

        For Each tb In JoinSatPos
            Dim ListaCan = New ListaCanali With {.typeCanale = 0}

            ' Service types 2, 7 and 10 count as radio (typeCanale 1). All others stay 0. The
            ' favourites join later uses the same rule as a join key.
            If tb.tb_serv.Servicetype = 2 Or tb.tb_serv.Servicetype = 7 Or tb.tb_serv.Servicetype = 10 Then
                ListaCan.typeCanale = 1 'Radio
            End If

            With ListaCan
                .Servicetype = tb.tb_serv.Servicetype
                .AC3Delay = tb.tb_serv.AC3Delay
                .AC3PID = tb.tb_serv.AC3PID
                ' Audio fields hold a single ";"-terminated entry. For example, AudioPID 256 gives
                ' Audio_pid "256;" with empty language and type.
                .Audio_Lang = ";"
                .Audio_num = 1
                .Audio_pid = tb.tb_serv.AudioPID.ToString & ";"
                .Audio_type = ";"

                .frequency = tb.tb_tras.frequency

                .id = tb.tb_serv.id
                .NameSpaces = tb.tb_serv.NameSpaces
                .NID = tb.tb_serv.NID
                .NomeCanale = tb.tb_serv.NomeCanale

                ' wPosSat and wPosSat_index are module-level fields, so their values after the
                ' loop are those of the last service processed.
                wPosSat = tb.tb_tras.satPos
                If wPosSat <> eSat Then
                    ' The lookup matches on position only, so the first satellite entry at that
                    ' position supplies the name.
                    wPosSat_index = w_tb_E2_Satelliti.FindIndex(Function(x) x.position = wPosSat)

                    If wPosSat_index = -1 Then
                        If wPosSat = 8888 Then
                            custName = wTerrestre
                        Else
                            ' The position is in tenths of a degree, with the sign giving the
                            ' side. For example, 192 gives "SAT 19.2E" and -50 gives "SAT 5.0W".
                            ' InvariantCulture keeps the dot separator whatever the user's locale.
                            custName = "SAT " & (Math.Abs(tb.tb_tras.satPos / 10)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) & IIf(tb.tb_tras.satPos < 0, "W", "E")
                        End If
                    Else
                        custName = w_tb_E2_Satelliti(wPosSat_index).SatName
                    End If

                    eSat = wPosSat
                End If

                ' Position 8888 is the one the code names wTerrestre. Its rows take bandwidth,
                ' code rates, mode, guard and hierarchy descriptors, while all other rows take
                ' satellite tuning descriptors.
                If wPosSat = 8888 Then
                    If lameDBVersion = "V4" Then
                        .Polarization = ""
                        .FEC = ""
                        ' Each lookup uses First, so a code missing from its table raises
                        ' InvalidOperationException and stops the whole conversion.
                        .BandWidth = wtb_E2_BandWidth.First(Function(t) t.Cod = tb.tb_tras.bandwidth).Descrizione
                        .CodeRateHP = wtb_E2_CodeRateHP.First(Function(t) t.Cod = tb.tb_tras.code_rate_HP).Descrizione
                        .CodeRateLP = wtb_E2_CodeRateLP.First(Function(t) t.Cod = tb.tb_tras.code_rate_LP).Descrizione
                        .TrasmissionMode = wtb_E2_TrasmissionMode.First(Function(t) t.Cod = tb.tb_tras.transmission_mode).Descrizione
                        .GuardInterval = wtb_E2_GuardInterval.First(Function(t) t.Cod = tb.tb_tras.guard_interval).Descrizione
                        .HierarchyInformation = wtb_E2_HierarchyInfo.First(Function(t) t.Cod = tb.tb_tras.hierarchy).Descrizione
                        .MODD = tb.tb_tras.Modulation
                        .TpFTAflag = wtb_E2_TPFTAFlag.First(Function(t) t.Id = tb.tb_tras.flags).Descrizione
                        .SymRate = 0
                    End If
                    If lameDBVersion = "V5" Then
                        .Polarization = ""
                        .FEC = ""
                        .BandWidth = wtb_E2_BandWidth.First(Function(t) t.Cod = tb.tb_tras.bandwidth).Descrizione
                        .CodeRateHP = wtb_E2_CodeRateHP.First(Function(t) t.Cod = tb.tb_tras.code_rate_HP).Descrizione
                        .CodeRateLP = wtb_E2_CodeRateLP.First(Function(t) t.Cod = tb.tb_tras.code_rate_LP).Descrizione
                        .TrasmissionMode = wtb_E2_TrasmissionMode.First(Function(t) t.Cod = tb.tb_tras.transmission_mode).Descrizione
                        .GuardInterval = wtb_E2_GuardInterval.First(Function(t) t.Cod = tb.tb_tras.guard_interval).Descrizione
                        .HierarchyInformation = wtb_E2_HierarchyInfo.First(Function(t) t.Cod = tb.tb_tras.hierarchy).Descrizione
                        .MODD = tb.tb_tras.Modulation
                        .TpFTAflag = wtb_E2_TPFTAFlag.First(Function(t) t.Id = tb.tb_tras.flags).Descrizione
                        .SymRate = 0
                    End If
                Else
                    ' Fields belonging to the other branch are not assigned, so they keep the
                    ' defaults of a new ListaCanali.
                    .SymRate = tb.tb_tras.SymRate
                    .FEC = wtb_E2_FEC.First(Function(t) t.Cod = tb.tb_tras.FEC).Descrizione
                    .Polarization = wtb_E2_pol.First(Function(t) t.Cod = tb.tb_tras.polarization).Descrizione
                    .Inversion = wtb_E2_Inversion.First(Function(t) t.Cod = tb.tb_tras.inversion).Descrizione
                    .StandardTrasm = wtb_E2_StandardTrasm.First(Function(t) t.Cod = tb.tb_tras.system).Descrizione
                    .TrasponderFlag = tb.tb_tras.TrasponderFlag
                    .Modulation = wtb_E2_Modulazione.First(Function(t) t.Cod = tb.tb_tras.modulation).Descrizione
                    .RollOff = wtb_E2_RollOff.First(Function(t) t.Cod = tb.tb_tras.rolloff).Descrizione
                    .pilot = wtb_E2_Pilot.First(Function(t) t.Cod = tb.tb_tras.pilot).Descrizione
                End If

                .NomeSatellite = custName
                .PCMDelay = tb.tb_serv.PCMDelay
                .PCRPID = tb.tb_serv.PCRPID
                .Provider = tb.tb_serv.Provider
                .satPos = tb.tb_tras.satPos
                .ServiceNumber = tb.tb_serv.ServiceNumber
                .SFlags = tb.tb_serv.Flags
                .SID = tb.tb_serv.SID
                .SubtitlePD = tb.tb_serv.SubtitlePID
                .TID = tb.tb_serv.TID
                .TeletextPID = tb.tb_serv.TeletextPID
                .VPID = tb.tb_serv.VideoPID
                ' These flags come from the service type first (25 is HD, 31 is u4K). The name
                ' checks below can override them.
                .HD = IIf(tb.tb_serv.Servicetype = 25, True, False)
                .u4K = IIf(tb.tb_serv.Servicetype = 31, True, False)
                .criptato = False
                .lock = tb.tb_serv.lock
                .blocked = tb.tb_serv.blocked
                .newServ = tb.tb_serv.bNew
                ' radio repeats the typeCanale rule, and TV is always its inverse.
                .radio = IIf(tb.tb_serv.Servicetype = 2 Or tb.tb_serv.Servicetype = 7 Or tb.tb_serv.Servicetype = 10, True, False)
                .skip = tb.tb_serv.bskip
                .tunerA = False
                .tunerB = False
                .TV = IIf(.radio = True, False, True)
                .bNoPMT = tb.tb_serv.bNoPMT
                .bNoSDT = tb.tb_serv.bNoSDT
                .input_stream_id = tb.tb_tras.input_stream_id
                .pls_code = tb.tb_tras.pls_code
                .pls_mode = tb.tb_tras.pls_mode
                ' The three name checks run in order and the later ones win. A name containing
                ' "uhd" also contains "hd", so it is first marked HD and then switched to 4K with
                ' type 31. For example, "Sport UHD" ends with u4K True and Servicetype 31.
                If .NomeCanale.ToLower.Contains("hd") Then
                    .HD = True
                    .u4K = False
                    .Servicetype = 25
                End If
                If .NomeCanale.ToLower.Contains("4k") Then
                    .u4K = True
                    .HD = False
                    .Servicetype = 31
                End If
                If .NomeCanale.ToLower.Contains("uhd") Then
                    .u4K = True
                    .HD = False
                    .Servicetype = 31
                End If
                ' This writes VideoType back into the source service record, not only into the
                ' copy, before VType is looked up from it.
                If .HD Then
                    tb.tb_serv.VideoType = 1
                End If
                .VType = wtb_E2_TypeVideo.First(Function(t) t.Id = tb.tb_serv.VideoType).Descrizione
            End With
            w_tb_ListaCanaliGenerali.Add(ListaCan)
        Next

        'AGGIUNGO GLI IPTV
        Dim JoinIPTV = From tb1 In w_tb_E2_preferiti
                       Where tb1.FavoriteType = 4097

        ' Favourites of type 4097 become IPTV channels with no transponder. They use satPos 9999,
        ' which the satellite list below names IPTV.
        For Each tb In JoinIPTV
            Dim ListaCan = New ListaCanali
            With ListaCan
                ' Each new id is the current maximum plus one. Because each added row raises the
                ' maximum, IPTV ids stay unique and keep rising after the service ids.
                .id = w_tb_ListaCanaliGenerali.Max(Function(c) c.id) + 1
                .url = tb.url
                .IPTV = True
                .satPos = 9999
                .SID = tb.SID
                .NameSpaces = "00000000"
                .NomeSatellite = "IPTV"
                ' Examples: ServiceType 2, 7 or 10 gives 1, any other type gives 0.
                .typeCanale = If(tb.ServiceType = 2 Or tb.ServiceType = 7 Or tb.ServiceType = 10, 1, 0)
                '0 = Tv, 1 = radio, 2 = Data
                .radio = IIf(tb.ServiceType = 2 Or tb.ServiceType = 7 Or tb.ServiceType = 10, True, False)
                .TV = IIf(.radio = True, False, True)
                .NomeCanale = tb.Description
                .Servicetype = tb.ServiceType
                .Audio_Lang = ";"
                .Audio_num = 1
                ' No audio PID exists for a stream entry, so the single entry is "-1;".
                .Audio_pid = "-1;"
                .Audio_type = ";"
            End With
            w_tb_ListaCanaliGenerali.Add(ListaCan)
        Next

        ' This left-joins favourites to the channel list on NID, SID, TID, namespace and the
        ' radio/TV flag. An unmatched favourite keeps its own description and gets idChannel and
        ' SatPos -1. Its satellite name is the number -1, which is why it is converted with
        ' ToString when copied.
        Dim JoinPref = From tb1 In w_tb_E2_preferiti
                       Group Join tb2 In w_tb_ListaCanaliGenerali
                            On tb1.NID Equals tb2.NID And tb1.SID Equals tb2.SID And tb1.TID Equals tb2.TID And tb1.NameSpaces Equals tb2.NameSpaces And
                               If(tb1.ServiceType = 2 Or tb1.ServiceType = 7 Or tb1.ServiceType = 10, 1, 0) Equals tb2.typeCanale
                               Into tbList = Group
                       Distinct
                       From tb3 In tbList.DefaultIfEmpty
                       Select tb1, ChannelName = If(tb3 Is Nothing, tb1.Description, tb3.NomeCanale), idChannel = If(tb3 Is Nothing, -1, tb3.id), SatPos = If(tb3 Is Nothing, -1, tb3.satPos), NomeSatellite = If(tb3 Is Nothing, -1, tb3.NomeSatellite)
                       Distinct

        ' LastPref holds the previous row's IDPreferiti. A favourite that matches several channels
        ' would produce consecutive rows with the same id.
        Dim LastPref = -1
        For Each tbp In JoinPref
            Dim prefTb As New ListaPreferiti
            ' Only the first row of each consecutive run with the same IDPreferiti is kept, except
            ' that id -1 is never collapsed. For example, ids 5, 5, 6 produce two favourites.
            If Not (tbp.tb1.IDPreferiti = LastPref And tbp.tb1.IDPreferiti <> -1) Then
                prefTb.BouquetName = tbp.tb1.BouquetName
                prefTb.FavoriteType = tbp.tb1.FavoriteType
                prefTb.IDBouquet = tbp.tb1.IDBouquet
                prefTb.satPos = tbp.SatPos
                prefTb.NomeSatellite = tbp.NomeSatellite.ToString
                prefTb.SID = tbp.tb1.SID
                prefTb.idChannel = tbp.idChannel
                prefTb.CanaleName = tbp.ChannelName
                prefTb.IDPreferiti = tbp.tb1.IDPreferiti
                prefTb.TypeBouquet = tbp.tb1.TypeBouquet
                LastPref = tbp.tb1.IDPreferiti
                w_tb_ListaPreferiti.Add(prefTb)
            End If
        Next

        'LISTA SATELLITI

        'raggruppo per satellite e genero la lista
        Dim JoinSat = From tb1 In w_tb_E2_Trasponder
                      Group Join tb2 In w_tb_E2_Satelliti
                           On tb1.satPos Equals tb2.position And tb1.frequency Equals tb2.frequency And tb1.FEC Equals tb2.fec_inner And tb1.Polarization Equals tb2.polarization
                                  Into tbList = Group
                      Distinct
                      From tb3 In tbList.DefaultIfEmpty
                      Select tb1.FEC, tb1.frequency, tb1.id, tb1.Inversion, tb1.Modulation,
                             NameSpaces = If(tb3 Is Nothing, "", tb1.NameSpaces), tb1.NID, tb1.pilot, tb1.Polarization, tb1.RollOff,
                             tb1.bandwidth, tb1.code_rate_HP, tb1.code_rate_LP, tb1.transmission_mode, tb1.guard_interval, tb1.hierarchy,
                             tb1.flags, tb1.system, tb1.plpid, tb1.satPos, standardDVB = If(tb3 Is Nothing, "", tb1.StandardDVB),
                             tb1.StandardTrasm, tb1.SymRate, tb1.TID,
                             input_stream_id = If(tb3 Is Nothing, -1, tb3.input_stream_id), pls_code = If(tb3 Is Nothing, -1, tb3.pls_code),
                             pls_mode = If(tb3 Is Nothing, -1, tb3.pls_mode), TrasponderFlag = If(tb3 Is Nothing, 0, tb3.flags),
                             NomeSatellite = If(tb3 Is Nothing, "-", tb3.SatName)
                      Distinct

        ' Rows come from a left join of transponders to satellite entries on position, frequency,
        ' FEC and polarization; the flags are those of the satellite entry. A transponder with no
        ' matching entry gets the name "-", -1 stream fields, a blank namespace and standard, and
        ' flag 0.
        For Each tb In JoinSat
            ' Each transponder row gives one satellite-list entry carrying the transponder's id
            ' and tuning data.
            Dim sat As New ListaSatelliti

            With sat
                .id = tb.id
                ' The name "-" marks a transponder with no exact satellite entry. It falls back to
                ' the first entry at the same position, then to the IPTV or terrestrial name for
                ' 9999 or 8888, then to a formatted "SAT x.yE/W" label.
                If tb.NomeSatellite = "-" Then
                    Dim satIndex = w_tb_E2_Satelliti.FindIndex(Function(x) x.position = tb.satPos)

                    If satIndex = -1 Then
                        .SatName = If(tb.satPos = 9999, wIPTV, If(tb.satPos = 8888, wTerrestre, "SAT " + (Math.Abs(tb.satPos / 10)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) + IIf(tb.satPos < 0, "W", "E")))
                    Else
                        .SatName = w_tb_E2_Satelliti(satIndex).SatName
                    End If
                Else
                    .SatName = tb.NomeSatellite
                End If

                .flags = tb.TrasponderFlag
                .position = tb.satPos
                .frequency = tb.frequency
                .NID = tb.NID
                .TID = tb.TID
                ' This branch chooses descriptors the same way as the channel loop: terrestrial
                ' fields for 8888, satellite fields for everything else.
                If .position = 8888 Then
                    If lameDBVersion = "V4" Then
                        .BandWidth = wtb_E2_BandWidth.First(Function(t) t.Cod = tb.bandwidth).Descrizione
                        .CodeRateHP = wtb_E2_CodeRateHP.First(Function(t) t.Cod = tb.code_rate_HP).Descrizione
                        .CodeRateLP = wtb_E2_CodeRateLP.First(Function(t) t.Cod = tb.code_rate_LP).Descrizione
                        .TrasmissionMode = wtb_E2_TrasmissionMode.First(Function(t) t.Cod = tb.transmission_mode).Descrizione
                        .GuardInterval = wtb_E2_GuardInterval.First(Function(t) t.Cod = tb.guard_interval).Descrizione
                        .HierarchyInformation = wtb_E2_HierarchyInfo.First(Function(t) t.Cod = tb.hierarchy).Descrizione
                        .MODD = tb.Modulation
                        .TpFTAflag = wtb_E2_TPFTAFlag.First(Function(t) t.Id = tb.flags).Descrizione
                        .symbol_rate = 0
                    End If
                    If lameDBVersion = "V5" Then
                        .BandWidth = wtb_E2_BandWidth.First(Function(t) t.Cod = tb.bandwidth).Descrizione
                        .CodeRateHP = wtb_E2_CodeRateHP.First(Function(t) t.Cod = tb.code_rate_HP).Descrizione
                        .CodeRateLP = wtb_E2_CodeRateLP.First(Function(t) t.Cod = tb.code_rate_LP).Descrizione
                        .TrasmissionMode = wtb_E2_TrasmissionMode.First(Function(t) t.Cod = tb.transmission_mode).Descrizione
                        .GuardInterval = wtb_E2_GuardInterval.First(Function(t) t.Cod = tb.guard_interval).Descrizione
                        .HierarchyInformation = wtb_E2_HierarchyInfo.First(Function(t) t.Cod = tb.hierarchy).Descrizione
                        .MODD = tb.Modulation
                        .TpFTAflag = wtb_E2_TPFTAFlag.First(Function(t) t.Id = tb.flags).Descrizione
                        .symbol_rate = 0
                    End If
                Else
                    .symbol_rate = tb.SymRate
                    .polarization = wtb_E2_pol.First(Function(t) t.Cod = tb.Polarization).Descrizione
                    .fec_inner = wtb_E2_FEC.First(Function(t) t.Cod = tb.FEC).Descrizione
                    .inversion = wtb_E2_Inversion.First(Function(t) t.Cod = tb.Inversion).Descrizione
                    .modulation = wtb_E2_Modulazione.First(Function(t) t.Cod = tb.Modulation).Descrizione
                    .system = wtb_E2_StandardTrasm.First(Function(t) t.Cod = tb.StandardTrasm).Descrizione
                    .pilot = wtb_E2_Pilot.First(Function(t) t.Cod = tb.pilot).Descrizione
                    .rolloff = wtb_E2_RollOff.First(Function(t) t.Cod = tb.RollOff).Descrizione

                    ' Stream id and PLS values come from the matched satellite entry, so unmatched
                    ' transponders carry -1 here.
                    .input_stream_id = tb.input_stream_id
                    .pls_code = tb.pls_code
                    .pls_mode = tb.pls_mode
                End If
            End With
            w_tb_ListaSatelliti.Add(sat)
        Next

        'AGGIUNGO GLI IPTV
        Dim JoinIPTVp = From tb1 In w_tb_E2_preferiti
                        Where tb1.FavoriteType = 4097

        ' A single IPTV satellite entry is added when at least one type-4097 favourite exists,
        ' however many there are. It has position 9999 and TID and NID -1.
        If JoinIPTVp.Count > 0 Then
            Dim sat As New ListaSatelliti
            With sat
                ' The id continues after the highest existing satellite id so that it does not
                ' collide with transponder ids.
                .id = w_tb_ListaSatelliti.Max(Function(tb) tb.id) + 1
                .SatName = "IPTV"
                .position = 9999
                .TID = -1
                .NID = -1
            End With
            w_tb_ListaSatelliti.Add(sat)
        End If

        ' This runs the join the other way round, from satellite entries to the transponder rows
        ' above. A satellite entry with no transponder gets a blank namespace and standard, TID
        ' and NID 0 and flag 0.
        Dim JoinS = From tb1 In w_tb_E2_Satelliti
                    Group Join tb2 In JoinSat
                         On tb1.position Equals tb2.satPos And tb1.frequency Equals tb2.frequency And tb1.fec_inner Equals tb2.FEC And tb1.polarization Equals tb2.Polarization
                                Into tbList = Group
                    Distinct
                    From tb3 In tbList.DefaultIfEmpty
                    Select FEC = tb1.fec_inner, tb1.frequency, tb1.id, tb1.inversion, tb1.modulation,
                           NameSpaces = If(tb3 Is Nothing, "", tb3.NameSpaces), NID = If(tb3 Is Nothing, 0, tb3.NID),
                           tb1.pilot, tb1.polarization, tb1.rolloff, satPos = tb1.position,
                           standardDVB = If(tb3 Is Nothing, "", tb3.standardDVB), StandardTrasm = tb1.system, SymRate = tb1.symbol_rate,
                           TID = If(tb3 Is Nothing, 0, tb3.TID), TrasponderFlag = If(tb3 Is Nothing, 0, tb3.TrasponderFlag),
                           NomeSatellite = If(tb3 Is Nothing, tb1.SatName, If(tb3.satPos = 9999, wIPTV, If(tb3.satPos = 8888, wTerrestre, tb1.SatName)))
                    Distinct

        ' With an empty satellite list there is nothing to extend, and the loop below would have
        ' no maximum id to start from.
        If w_tb_ListaSatelliti.Count = 0 Then Exit Sub

        ' The filter keeps rows carrying exactly the defaults of an unmatched satellite entry, so
        ' those entries are added as extra satellites.
        Dim JoinSS = From tb In JoinS
                     Where tb.NameSpaces = "" And tb.TID = 0 And tb.standardDVB = "" And tb.TrasponderFlag = 0
        For Each tb In JoinSS
            Dim sat As New ListaSatelliti
            With sat
                ' The maximum is read again on each pass, so ids rise by one for every entry added
                ' in this loop.
                .id = w_tb_ListaSatelliti.Max(Function(s) s.id) + 1
                ' This repeats the name fallback used for transponder rows. Here NomeSatellite
                ' already comes from the satellite entry itself, or from the IPTV or terrestrial
                ' name.
                If tb.NomeSatellite = "-" Then
                    Dim satIndex = w_tb_E2_Satelliti.FindIndex(Function(x) x.position = tb.satPos)

                    If satIndex = -1 Then
                        .SatName = If(tb.satPos = 9999, wIPTV, If(tb.satPos = 8888, wTerrestre, "SAT " + (Math.Abs(tb.satPos / 10)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) + IIf(tb.satPos < 0, "W", "E")))
                    Else
                        .SatName = w_tb_E2_Satelliti(satIndex).SatName
                    End If
                Else
                    .SatName = tb.NomeSatellite
                End If

                .flags = tb.TrasponderFlag
                .position = tb.satPos
                .frequency = tb.frequency
                .NID = tb.NID
                .TID = tb.TID
                ' These rows always take the satellite tuning descriptors, with no terrestrial
                ' branch, and use the same First lookups, which raise an error on an unknown code.
                .symbol_rate = tb.SymRate
                .polarization = wtb_E2_pol.First(Function(t) t.Cod = tb.Polarization).Descrizione
                .fec_inner = wtb_E2_FEC.First(Function(t) t.Cod = tb.FEC).Descrizione
                .inversion = wtb_E2_Inversion.First(Function(t) t.Cod = tb.Inversion).Descrizione
                .modulation = wtb_E2_Modulazione.First(Function(t) t.Cod = tb.Modulation).Descrizione
                .system = wtb_E2_StandardTrasm.First(Function(t) t.Cod = tb.StandardTrasm).Descrizione
                .pilot = wtb_E2_Pilot.First(Function(t) t.Cod = tb.pilot).Descrizione
                .rolloff = wtb_E2_RollOff.First(Function(t) t.Cod = tb.RollOff).Descrizione
            End With
            ' Extra satellites are appended after the IPTV entry, so list order is transponder
            ' entries, then IPTV, then unmatched satellite entries.
            w_tb_ListaSatelliti.Add(sat)
        Next

    End Sub

End Module
