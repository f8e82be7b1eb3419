' Generic_to_E2 turns the generic channel, favorites and satellite tables in Modulo_Generico into
' Enigma2 records, adding them to w_tb_E2_Trasponder, w_tb_E2_Service, w_tb_E2_preferiti and
' w_tb_E2_Satelliti. It runs four passes in a fixed order: transponders from non-IPTV channels,
' one service per non-IPTV channel, favorites joined to their channels, then satellites. Generic
' values become E2 codes through the wtb_E2_* tables by matching on value and taking key. Each
' lookup falls back to a fixed code when nothing matches. WriteFile saves text as UTF-8.
Imports System.IO
Imports System.Text
Partial Module Modulo_Enigma2

    ''' <summary>
    ''' lameDBVersion only affects terrestrial transponders (satPos 8888). With "V4" their DVB-T
    ''' parameters go into the satellite-named fields, and with "V5" into dedicated fields. With any
    ''' other value, only the shared fields at the end of the loop are set for them.
    ''' </summary>
    Public Sub Generic_to_E2(lameDBVersion As String)
        ' Sequential counter used as the id of transponders and services, reset to 0 before the
        ' service pass.
        Dim e As Integer = 0
        ' Declared as Object so f.key resolves late for whichever lookup table filled it; it is
        ' reused by every lookup.
        Dim f As Object

        ' Only transponder-level columns are projected, with StandardDVB fixed at 99, and Distinct
        ' is applied before any ids are assigned.
        Dim m = From tbapp In Modulo_Generico.tb_ListaCanaliGenerali
                Where Not tbapp.IPTV
                Select tbapp.NameSpaces, tid = tbapp.TID, Nid = tbapp.NID, StandardDVB = 99, tbapp.frequency, tbapp.SymRate,
                       tbapp.Polarization, tbapp.FEC, tbapp.satPos, tbapp.Inversion, tbapp.StandardTrasm, tbapp.TrasponderFlag,
                       tbapp.Modulation, tbapp.RollOff, tbapp.pilot, tbapp.input_stream_id, tbapp.pls_mode, tbapp.pls_code,
                       tbapp.BandWidth, tbapp.CodeRateHP, tbapp.CodeRateLP, tbapp.TrasmissionMode, tbapp.GuardInterval,
                       tbapp.HierarchyInformation, tbapp.MODD, tbapp.TpFTAflag
                Distinct

        For Each r In m
            Dim t As New E2_Trasponder
            With t
                ' Ids follow the enumeration order of the query rows, starting at 0.
                .id = CUInt(e)
                .satPos = r.satPos
                ' The namespace is recalculated from position, frequency, NID and TID rather than
                ' copied from the projected NameSpaces column.
                .NameSpaces = CalculateNamespace(r.satPos, r.frequency, r.Nid, r.tid)
                .TID = r.tid
                .NID = r.Nid
                ' 8888 gives "t" and 7777 gives "c"; any other position, for example 192, gives
                ' "s".
                .StandardDVB = If(.satPos = 8888, "t", If(.satPos = 7777, "c", "s"))
                .frequency = r.frequency
                ' The lookup lambdas below read this local copy of the current row.
                Dim trasp = r
                If .satPos = 8888 Then
                    ' V4 reuses satellite fields for terrestrial data: bandwidth goes into
                    ' SymRate, HP and LP code rates into Polarization and FEC, mode into
                    ' Inversion, guard interval into StandardTrasm, hierarchy into TrasponderFlag
                    ' and the FTA flag into RollOff. An unmatched bandwidth, for example, gives
                    ' SymRate 3.
                    If lameDBVersion = "V4" Then
                        f = Modulo_Generico.wtb_E2_BandWidth.FirstOrDefault(Function(tbd) tbd.value = trasp.BandWidth)
                        .SymRate = If(f Is Nothing, 3, f.key)
                        f = Modulo_Generico.wtb_E2_CodeRateHP.FirstOrDefault(Function(tbd) tbd.value = trasp.CodeRateHP)
                        .Polarization = If(f Is Nothing, 6, f.key)
                        f = Modulo_Generico.wtb_E2_CodeRateLP.FirstOrDefault(Function(tbd) tbd.value = trasp.CodeRateLP)
                        .FEC = If(f Is Nothing, 6, f.key)
                        f = Modulo_Generico.wtb_E2_TrasmissionMode.FirstOrDefault(Function(tbd) tbd.value = trasp.TrasmissionMode)
                        .Inversion = If(f Is Nothing, 2, f.key)
                        f = Modulo_Generico.wtb_E2_GuardInterval.FirstOrDefault(Function(tbd) tbd.value = trasp.GuardInterval)
                        .StandardTrasm = If(f Is Nothing, 0, f.key)
                        f = Modulo_Generico.wtb_E2_HierarchyInfo.FirstOrDefault(Function(tbd) tbd.value = trasp.HierarchyInformation)
                        .TrasponderFlag = If(f Is Nothing, 4, f.key)
                        f = Modulo_Generico.wtb_E2_TPFTAFlag.FirstOrDefault(Function(tbd) tbd.value = trasp.TpFTAflag)
                        .RollOff = If(f Is Nothing, 0, f.key)
                        ' Modulation is copied as is from MODD, without a lookup.
                        .Modulation = r.MODD
                    End If
                    ' V5 uses the same lookups and fallbacks as V4 but writes to dedicated fields.
                    ' The FTA flag lands in TrasponderFlag here instead of RollOff.
                    If lameDBVersion = "V5" Then
                        f = Modulo_Generico.wtb_E2_BandWidth.FirstOrDefault(Function(tbd) tbd.value = trasp.BandWidth)
                        .bandwidth = If(f Is Nothing, 3, f.key)
                        f = Modulo_Generico.wtb_E2_CodeRateHP.FirstOrDefault(Function(tbd) tbd.value = trasp.CodeRateHP)
                        .code_rate_HP = If(f Is Nothing, 6, f.key)
                        f = Modulo_Generico.wtb_E2_CodeRateLP.FirstOrDefault(Function(tbd) tbd.value = trasp.CodeRateLP)
                        .code_rate_LP = If(f Is Nothing, 6, f.key)
                        f = Modulo_Generico.wtb_E2_TrasmissionMode.FirstOrDefault(Function(tbd) tbd.value = trasp.TrasmissionMode)
                        .transmission_mode = If(f Is Nothing, 2, f.key)
                        f = Modulo_Generico.wtb_E2_GuardInterval.FirstOrDefault(Function(tbd) tbd.value = trasp.GuardInterval)
                        .guard_interval = If(f Is Nothing, 0, f.key)
                        f = Modulo_Generico.wtb_E2_HierarchyInfo.FirstOrDefault(Function(tbd) tbd.value = trasp.HierarchyInformation)
                        .hierarchy = If(f Is Nothing, 4, f.key)
                        f = Modulo_Generico.wtb_E2_TPFTAFlag.FirstOrDefault(Function(tbd) tbd.value = trasp.TpFTAflag)
                        .TrasponderFlag = If(f Is Nothing, 0, f.key)
                        .Modulation = r.MODD
                    End If
                Else
                    ' Satellite and cable (7777) positions both take this branch. SymRate and
                    ' TrasponderFlag are copied unchanged, and the other parameters are
                    ' translated.
                    .SymRate = r.SymRate
                    f = Modulo_Generico.wtb_E2_pol.FirstOrDefault(Function(tbd) tbd.value = trasp.Polarization)
                    .Polarization = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_FEC.FirstOrDefault(Function(tbd) tbd.value = trasp.FEC)
                    .FEC = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_Inversion.FirstOrDefault(Function(tbd) tbd.value = trasp.Inversion)
                    .Inversion = If(f Is Nothing, 2, f.key)
                    f = Modulo_Generico.wtb_E2_StandardTrasm.FirstOrDefault(Function(tbd) tbd.value = trasp.StandardTrasm)
                    .StandardTrasm = If(f Is Nothing, 0, f.key)
                    .TrasponderFlag = trasp.TrasponderFlag
                    f = Modulo_Generico.wtb_E2_Modulazione.FirstOrDefault(Function(tbd) tbd.value = trasp.Modulation)
                    .Modulation = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_RollOff.FirstOrDefault(Function(tbd) tbd.value = trasp.RollOff)
                    .RollOff = If(f Is Nothing, 3, f.key)
                End If
                ' Pilot, input stream id and PLS values are set for every transponder, terrestrial
                ' ones included; an unmatched pilot gives 2.
                f = Modulo_Generico.wtb_E2_Pilot.FirstOrDefault(Function(tbd) tbd.value = trasp.pilot)
                .pilot = If(f Is Nothing, 2, f.key)
                .input_stream_id = r.input_stream_id
                .pls_code = r.pls_code
                .pls_mode = r.pls_mode
                ' The increment comes after the id assignment, so ids run 0, 1, 2 and so on.
                e += 1
            End With
            w_tb_E2_Trasponder.Add(t)
        Next

        e = 0
        ' This uses the same non-IPTV filter as the transponder query but without Distinct, so
        ' every channel yields its own service.
        For Each canale As ListaCanali In From tbapp In Modulo_Generico.tb_ListaCanaliGenerali Where Not tbapp.IPTV
            Dim s As New E2_Service
            With s
                .id = CUInt(e)
                .AC3Delay = canale.AC3Delay
                .AC3PID = canale.AC3PID
                .AudioChannel = canale.AudioChannel
                ' Audio_pid may hold several PIDs separated by ";" and only the first is kept.
                ' "101;102" gives "101". An empty string splits into one empty element, which
                ' becomes -1.
                Dim hd As String() = Split(canale.Audio_pid, ";")
                .AudioPID = If(hd(0) = "", -1, hd(0))
                .bNew = canale.newServ
                .NameSpaces = CalculateNamespace(canale.satPos, canale.frequency, canale.NID, canale.TID)
                .NID = canale.NID
                .NomeCanale = canale.NomeCanale
                .PCMDelay = canale.PCMDelay
                .PCRPID = canale.PCRPID
                .Provider = canale.Provider
                .ServiceNumber = canale.ServiceNumber
                .Servicetype = canale.Servicetype
                .SID = canale.SID
                .SubtitlePID = canale.SubtitlePD
                .TeletextPID = canale.TeletextPID
                .TID = canale.TID
                .VideoPID = canale.VPID
                ' A video type with no entry in wtb_E2_TypeVideo is stored as -1.
                f = Modulo_Generico.wtb_E2_TypeVideo.FirstOrDefault(Function(tbd) tbd.value = canale.VType)
                .VideoType = If(f Is Nothing, -1, f.key)
                .lock = canale.lock
                .Flags = canale.SFlags
                .bNoSDT = canale.bNoSDT
                .bskip = canale.skip
                .bNoPMT = canale.bNoPMT
                .blocked = canale.blocked
                ' HD sets service type 25 and u4K sets 31. The 4K check runs last, so a channel
                ' flagged as both ends up with 31.
                If canale.HD Then
                    .Servicetype = 25
                End If
                If canale.u4K Then
                    .Servicetype = 31
                End If
                e += 1
            End With
            w_tb_E2_Service.Add(s)
        Next

        ' A left outer join of favorites to channels on idChannel = id. A favorite with no
        ' matching channel gets zeros, an empty url and its own CanaleName as description. A
        ' matched favorite gets an empty description.
        Dim o = From tb1 In Modulo_Generico.tb_ListaPreferiti
                Group Join tb2 In Modulo_Generico.tb_ListaCanaliGenerali On tb1.idChannel Equals tb2.id Into tbList = Group
                From tb3 In tbList.DefaultIfEmpty
                Select tb1,
                       TID = If(tb3 Is Nothing, 0, tb3.TID),
                       ServiceType = If(tb3 Is Nothing, 0, tb3.Servicetype),
                       NID = If(tb3 Is Nothing, 0, tb3.NID),
                       NameSpaces = If(tb3 Is Nothing, 0, tb3.NameSpaces),
                       Flag = If(tb3 Is Nothing, 0, tb3.SFlags),
                       description = If(tb3 Is Nothing, tb1.CanaleName, ""),
                       satPos = If(tb3 Is Nothing, 0, tb3.satPos),
                       frequency = If(tb3 Is Nothing, 0, tb3.frequency),
                       url = If(tb3 Is Nothing, "", tb3.url)

        e = 0
        For Each pref In o
            Dim p As New E2_Preferiti
            With p
                .BouquetName = pref.tb1.BouquetName
                .Description = pref.description
                .FavoriteType = pref.tb1.FavoriteType
                .IdentService = 0
                .IDBouquet = pref.tb1.IDBouquet
                .IDPreferiti = pref.tb1.IDPreferiti
                ' A satPos of 0, which every unmatched favorite has, yields an empty namespace
                ' instead of a calculated one.
                .NameSpaces = If(pref.satPos = 0, "", CalculateNamespace(pref.satPos, pref.frequency, pref.NID, pref.TID))
                .NID = pref.NID
                .ServiceType = pref.ServiceType
                .SID = pref.tb1.SID
                .TID = pref.TID
                .TypeBouquet = pref.tb1.TypeBouquet
                ' FavoriteType 4097 entries override the joined values: the description comes from
                ' CanaleName, SID becomes -1, the namespace becomes "00000000" and the channel url
                ' is copied.
                If p.FavoriteType = 4097 Then
                    .Description = pref.tb1.CanaleName
                    .SID = -1
                    .NameSpaces = "00000000"
                    .url = pref.url
                End If
                e = 1
            End With
            w_tb_E2_preferiti.Add(p)
        Next

        For Each sat As ListaSatelliti In Modulo_Generico.tb_ListaSatelliti
            ' Both conditions must hold, so positions 8888 and 9999 are left out and every other
            ' satellite is converted.
            If Not sat.position = 8888 And Not sat.position = 9999 Then
                Dim sb As New E2_Satelliti
                With sb
                    ' The satellite id is kept from the source row, unlike transponder and service
                    ' ids, which are renumbered.
                    .id = sat.id
                    .SatName = sat.SatName
                    .flags = sat.flags
                    .position = sat.position
                    .frequency = sat.frequency
                    .symbol_rate = sat.symbol_rate
                    .onid = sat.NID
                    .tsid = sat.TID
                    ' The lookup lambdas below read this local copy of the satellite.
                    Dim satApp = sat
                    f = Modulo_Generico.wtb_E2_pol.FirstOrDefault(Function(tbd) tbd.value = satApp.polarization)
                    .polarization = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_FEC.FirstOrDefault(Function(tbd) tbd.value = satApp.fec_inner)
                    .fec_inner = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_Inversion.FirstOrDefault(Function(tbd) tbd.value = satApp.inversion)
                    .inversion = If(f Is Nothing, 2, f.key)
                    f = Modulo_Generico.wtb_E2_Modulazione.FirstOrDefault(Function(tbd) tbd.value = satApp.modulation)
                    .modulation = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_StandardTrasm.FirstOrDefault(Function(tbd) tbd.value = satApp.system)
                    .system = If(f Is Nothing, 0, f.key)
                    f = Modulo_Generico.wtb_E2_Pilot.FirstOrDefault(Function(tbd) tbd.value = satApp.pilot)
                    .pilot = If(f Is Nothing, 2, f.key)
                    f = Modulo_Generico.wtb_E2_RollOff.FirstOrDefault(Function(tbd) tbd.value = satApp.rolloff)
                    .rolloff = If(f Is Nothing, 3, f.key)
                    .input_stream_id = satApp.input_stream_id
                    .pls_code = satApp.pls_code
                    .pls_mode = satApp.pls_mode
                End With
                w_tb_E2_Satelliti.Add(sb)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The encoding is built with False, so no byte order mark is written. File.WriteAllText
    ''' creates the file or replaces its whole content.
    ''' </summary>
    Public Sub WriteFile(strFilePath As String, strContent As String)
        Dim c As New UTF8Encoding(False)
        File.WriteAllText(strFilePath, strContent, c)
    End Sub

End Module
