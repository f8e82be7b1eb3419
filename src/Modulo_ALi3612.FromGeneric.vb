' Rebuilds the ALi3612 tables (satellites, transponders, programmes, favourite groups and
' favourite entries) from the generic satellite, channel and favourites lists. Satellite and
' transponder nodes are built first: a fixed terrestrial node 53 carries the position-8888
' transponders, each position/LNB-type pair from the other rows gets its own node, and a fixed
' cable node 54 comes last. Channels are then joined to those transponders by frequency, network
' id, transport stream id, polarization and symbol rate, so the scaling used when building
' transponders must match the scaling used in the join. A temporary list records where each
' channel landed so that favourites can point at it, and the group list is padded up to 32
' entries.
Imports ESettings_.Alilib.ALi3612


Partial Module Modulo_ALi3612



#Region "Conversione tab Prog"


    ''' <summary>
    ''' Clears and refills the ALi3612 tables in a fixed order; channels need the transponder table
    ''' and favourites need the channel pass, so the three phases cannot be reordered.
    ''' </summary>
    Public Sub Generic_to_ALi3612()

        ' Previous position and LNB type, used to detect when the sorted satellite rows move to a
        ' new satellite.
        Dim oldPos As Integer = -1
        Dim oldLNBType As String = ""
        ' TpId restarts at 1 for each satellite node, and SatId counts satellite nodes from 1.
        Dim TpId, SatId As Integer
        TpId = 0
        SatId = 0

        ' Clearing first keeps repeated conversions from piling up old nodes.
        w_tb_ALi3612_Sat.Clear()
        w_tb_ALi3612_Tp.Clear()

        'configurazione sat Terrestre sul satid 53

        Dim objSelect As ALi3612_SAT_node
        Dim objTP As ALi3612_TP_node

        ' Terrestrial node with sat_id 53 and orbit 0; its transponders are added by the next
        ' loop.
        objSelect = New ALi3612_SAT_node
        With objSelect
            .sat_orbit = 0
            .tuner1_valid = 1

            TpId = 1

            .sat_id = 53
            .selected_flag = 0
            .reserve_1 = 0
            .lnb_power = 0
            .lnb_type = 0
            .pol = 0
            .k22 = 0
            .v12 = 0
            .toneburst = 0
            .reserve_2 = 0
            .lnb_low = 5150
            .lnb_high = 5150
            .DiSEqC_type = 0
            .DiSEqC_port = 0
            .DiSEqC11_type = 0
            .DiSEqC11_port = 0
            .positioner_type = 0
            .position = 0
            .reserve_3 = 0
            .lnb_power_2 = 0
            .lnb_type_2 = 0
            .pol_2 = 0
            .k22_2 = 0
            .v12_2 = 0
            .toneburst_2 = 0
            .reserve_1_2 = 0
            .lnb_low_2 = 0
            .lnb_high_2 = 0
            .DiSEqC_type_2 = 0
            .DiSEqC_port_2 = 0
            .DiSEqC11_type_2 = 0
            .DiSEqC11_port_2 = 0
            .positioner_type_2 = 0
            .position_2 = 0
            .reserve_2_2 = 0
            Dim SatName As String = "DVB-T"
            ' Names are cut to 32 characters, and name_len is twice the character count, so
            ' "DVB-T" gives name_len 10.
            SatName = Left(SatName, 32)
            .name_len = SatName.Length * 2
            .sat_name = SatName
        End With
        w_tb_ALi3612_Sat.Add(objSelect)


        ' Terrestrial rows are the ones at position 8888; all share that position, so they end up
        ' ordered by LNB type alone.
        For Each ListaSate As ListaSatelliti In From tb1 In w_tb_ListaSatelliti Where tb1.position = 8888 Order By tb1.position, tb1.lnb_type

            'Aggiungo i transponder con il satid 53
            objTP = New ALi3612_TP_node

            objTP.sat_id = 53
            objTP.tp_id = TpId
            ' Terrestrial frequency and symbol rate are copied unscaled, unlike the satellite
            ' loop, which divides by 1000.
            objTP.frq = ListaSate.frequency
            objTP.sym = ListaSate.symbol_rate
            objTP.pol = wtb_ALi3612_pol.FirstOrDefault(Function(p) p.ValueStr = ListaSate.polarization)?.key
            ' For DVB-S or an empty system the first FEC entry with a matching description is
            ' used, otherwise the last, so a description listed twice resolves differently per
            ' system.
            Dim index As Integer = If(ListaSate.system = "DVB-S" Or ListaSate.system = "", Array.FindIndex(wtb_ALi3612_FEC, Function(p) p.Descrizione = ListaSate.FEC_inner), Array.FindLastIndex(wtb_ALi3612_FEC, Function(p) p.Descrizione = ListaSate.FEC_inner))
            ' An FEC description that is not found becomes 0.
            objTP.FEC_inner = If(index = -1, 0, wtb_ALi3612_FEC(index).key)
            objTP.universal_22k_option = 0
            objTP.Big5_indicator = 0
            objTP.inverse = 0
            objTP.band_type = 0
            objTP.ft_type = 0
            objTP.tp_t2_s2 = 0
            objTP.selected_flag = 0
            objTP.reserved1 = 0
            objTP.guard_interval = 0
            objTP.FFT = 0
            objTP.modulation = 0
            ' Terrestrial bandwidth is looked up by description, while satellite transponders take
            ' the entry with Id 0.
            objTP.bandwidth = wtb_ALi3612_BandWidth.FirstOrDefault(Function(p) p.Descrizione = ListaSate.BandWidth)?.key
            objTP.sdt_ver = 0
            objTP.pat_ver = 0
            objTP.nit_ver = 0
            objTP.reserved3 = 0
            objTP.preset_flag = 0
            objTP.usage_status = 0
            objTP.nit_pid = 0
            objTP.t_s_id = ListaSate.TID
            objTP.network_id = ListaSate.NID
            w_tb_ALi3612_Tp.Add(objTP)

            ' Terrestrial transponders are numbered 1, 2, 3 and so on under sat 53.
            TpId += 1

        Next

        ' Resets the change detection before grouping the satellite rows.
        oldPos = -1
        oldLNBType = ""

        ' Excludes terrestrial (8888) and 7777 rows; sorting by position then LNB type keeps equal
        ' pairs adjacent, which the change test below relies on.
        For Each ListaSate As ListaSatelliti In From tb1 In w_tb_ListaSatelliti Where tb1.position <> 8888 And tb1.position <> 7777 Order By tb1.position, tb1.lnb_type

            ' A new satellite node opens whenever position or LNB type differs from the previous
            ' row, so one position with two LNB types yields two nodes.
            If ListaSate.position <> oldPos Or ListaSate.lnb_type <> oldLNBType Then

                ' Negative positions are stored as 3600 plus the position, so -50 becomes 3550.
                objSelect = New ALi3612_SAT_node

                ' salto i sat 53 e 54
                objSelect.sat_orbit = If(ListaSate.position < 0, 3600 + ListaSate.position, ListaSate.position)
                objSelect.tuner2_valid = 0

                ' Transponder numbering restarts at 1 for each new satellite.
                TpId = 1

                ' Jumping from 52 straight to 55 keeps ids 53 and 54 for the terrestrial and cable
                ' nodes: the ids run 1 to 52, then 55, 56.
                If SatId = 52 Then
                    SatId = 55
                Else
                    SatId += 1
                End If

                objSelect.sat_id = SatId
                objSelect.selected_flag = 0
                objSelect.reserve_1 = 0
                objSelect.lnb_power = ListaSate.lnb_power
                objSelect.lnb_type = wtb_ALi3612_LNB.FirstOrDefault(Function(p) p.ValueStr = ListaSate.lnb_type)?.key
                objSelect.pol = 0
                ' Boolean switches are stored as 1 or 0.
                objSelect.k22 = If(ListaSate.k22, 1, 0)
                objSelect.v12 = If(ListaSate.v12, 1, 0)
                objSelect.toneburst = If(ListaSate.toneburst, 1, 0)
                objSelect.reserve_2 = 0
                objSelect.lnb_low = ListaSate.lnb_low
                objSelect.lnb_high = ListaSate.lnb_high
                objSelect.DiSEqC_type = 0
                objSelect.DiSEqC_port = 0
                objSelect.DiSEqC11_type = 0
                objSelect.DiSEqC11_port = 0
                objSelect.positioner_type = 0
                objSelect.position = 0
                objSelect.reserve_3 = 0
                objSelect.lnb_power_2 = 0
                objSelect.lnb_type_2 = 0
                objSelect.pol_2 = 0
                objSelect.k22_2 = 0
                objSelect.v12_2 = 0
                objSelect.toneburst_2 = 0
                objSelect.reserve_1_2 = 0
                objSelect.lnb_low_2 = 0
                objSelect.lnb_high_2 = 0
                objSelect.DiSEqC_type_2 = 0
                objSelect.DiSEqC_port_2 = 0
                objSelect.DiSEqC11_type_2 = 0
                objSelect.DiSEqC11_port_2 = 0
                objSelect.positioner_type_2 = 0
                objSelect.position_2 = 0
                objSelect.reserve_2_2 = 0
                Dim SatName As String = ListaSate.SatName
                SatName = Left(SatName, 32)
                objSelect.name_len = SatName.Length * 2
                objSelect.sat_name = SatName

                w_tb_ALi3612_Sat.Add(objSelect)

            End If

            'Aggiungo i transponder
            objTP = New ALi3612_TP_node

            ' Every row in a group attaches to the node most recently opened, through the current
            ' SatId.
            objTP.sat_id = SatId
            objTP.tp_id = TpId
            wCampoSingle = ListaSate.frequency
            ' Frequency is divided by 1000 and truncated, not rounded: 11766900 gives 11766.
            ' wCampoSingle is a shared scratch field.
            objTP.frq = Math.Truncate(wCampoSingle / 1000)
            wCampoSingle = ListaSate.symbol_rate
            objTP.sym = Math.Truncate(wCampoSingle / 1000)
            objTP.pol = wtb_ALi3612_pol.FirstOrDefault(Function(p) p.ValueStr = ListaSate.polarization)?.key
            Dim index As Integer = If(ListaSate.system = "DVB-S" Or ListaSate.system = "", Array.FindIndex(wtb_ALi3612_FEC, Function(p) p.Descrizione = ListaSate.FEC_inner), Array.FindLastIndex(wtb_ALi3612_FEC, Function(p) p.Descrizione = ListaSate.FEC_inner))
            objTP.FEC_inner = If(index = -1, 0, wtb_ALi3612_FEC(index).key)
            objTP.universal_22k_option = 0
            objTP.Big5_indicator = 0
            objTP.inverse = 0
            objTP.band_type = 0
            objTP.ft_type = 0
            objTP.tp_t2_s2 = 0
            objTP.selected_flag = 0
            objTP.reserved1 = 0
            objTP.guard_interval = 0
            objTP.FFT = 0
            objTP.modulation = 0
            ' Satellite transponders always take the bandwidth entry whose Id is 0.
            objTP.bandwidth = wtb_ALi3612_BandWidth.FirstOrDefault(Function(p) p.Id = 0)?.key
            objTP.sdt_ver = 0
            objTP.pat_ver = 0
            objTP.nit_ver = 0
            objTP.reserved3 = 0
            objTP.preset_flag = 0
            objTP.usage_status = 0
            objTP.nit_pid = 0
            objTP.t_s_id = ListaSate.TID
            objTP.network_id = ListaSate.NID
            w_tb_ALi3612_Tp.Add(objTP)

            'Campi temporanei
            oldPos = ListaSate.position
            ' Stored after every row, so the next row's change test compares against this one.
            oldLNBType = ListaSate.lnb_type
            TpId += 1

        Next


        'configurazione sat cavo sul satid 54
        objSelect = New ALi3612_SAT_node
        ' Cable node with sat_id 54 and tuner1_valid 0; no transponders are created for it here.
        With objSelect
            .sat_orbit = 0
            .tuner1_valid = 0

            TpId = 1

            .sat_id = 54
            .selected_flag = 0
            .reserve_1 = 0
            .lnb_power = 0
            .lnb_type = 0
            .pol = 0
            .k22 = 0
            .v12 = 0
            .toneburst = 0
            .reserve_2 = 0
            .lnb_low = 5150
            .lnb_high = 5150
            .DiSEqC_type = 0
            .DiSEqC_port = 0
            .DiSEqC11_type = 0
            .DiSEqC11_port = 0
            .positioner_type = 0
            .position = 0
            .reserve_3 = 0
            .lnb_power_2 = 0
            .lnb_type_2 = 0
            .pol_2 = 0
            .k22_2 = 0
            .v12_2 = 0
            .toneburst_2 = 0
            .reserve_1_2 = 0
            .lnb_low_2 = 0
            .lnb_high_2 = 0
            .DiSEqC_type_2 = 0
            .DiSEqC_port_2 = 0
            .DiSEqC11_type_2 = 0
            .DiSEqC11_port_2 = 0
            .positioner_type_2 = 0
            .position_2 = 0
            .reserve_2_2 = 0
            Dim SatName As String = "DVB-C"
            SatName = Left(SatName, 32)
            .name_len = SatName.Length * 2
            .sat_name = SatName
        End With
        w_tb_ALi3612_Sat.Add(objSelect)

        'Aggiungo i canali
        w_tb_ALi3612_Ch.Clear()

        ' Records sat_id, tp_id and prog_id for each written channel, with the channel id held in
        ' id_gruppo, so favourites can locate it later.
        Dim tb_tempList As New List(Of ALi3612_PREF_channel)

        ' ProgId restarts at 1 whenever tp_id differs from the previous channel's.
        Dim oldTpId As Integer = -1
        Dim ProgId As Integer = 0
        Dim newRef As Integer = 1

        ' Group Join with DefaultIfEmpty is a left outer join that pairs each channel with every
        ' matching transponder, or with Nothing when none match. Non-terrestrial frequency and
        ' symbol rate go through TroncaSingle to match the values truncated by 1000 above.
        ' Polarization is converted through wtb_pol with First, which throws if the value is not
        ' in that table.
        For Each canale1 In (From tb1 In w_tb_ListaCanaliGenerali
                             Order By tb1.satPos, tb1.frequency, tb1.SymRate, tb1.Polarization, tb1.FEC
                             Group Join c In w_tb_ALi3612_Tp
                                 On If(tb1.satPos = 8888, tb1.frequency, TroncaSingle(tb1.frequency)) Equals c.frq _
                                 And tb1.NID Equals c.network_id _
                                 And tb1.TID Equals c.t_s_id _
                                 And CDbl(wtb_pol.First(Function(p) p.ValueStr = tb1.Polarization).key) Equals c.pol _
                                 And If(tb1.satPos = 8888, tb1.SymRate, TroncaSingle(tb1.SymRate)) Equals c.sym
                             Into tbList1 = Group
                             Distinct
                             From canale In tbList1.DefaultIfEmpty
                             Select ch_tb = tb1, tp_tb = canale).Distinct

            ' Channels without a matching transponder are not written and never reach tb_tempList,
            ' so favourites for them are dropped later.
            If canale1.tp_tb Is Nothing Then
                Continue For
            End If
            Dim objCanale As New ALi3612_PROG_node
            If canale1.tp_tb.tp_id <> oldTpId Then
                ProgId = 1
            End If
            objCanale.sat_id = canale1.tp_tb.sat_id
            objCanale.tp_id = canale1.tp_tb.tp_id
            objCanale.prog_id = ProgId
            objCanale.level = 0
            objCanale.preset_flag = 0
            ' Service type 2 gives av_flag 0; every other type gives 1.
            objCanale.av_flag = If(canale1.ch_tb.Servicetype = 2, 0, 1)  '0x0f ==> 1=Tv ( il TV è piu importante del radio  )
            objCanale.ca_mode = If(canale1.ch_tb.criptato, 1, 0)
            ' A PID of -1 marks it as absent and is written as 0; the same rule holds for PCR,
            ' PMT, subtitle and teletext PIDs.
            objCanale.video_pid = If(canale1.ch_tb.VPID = -1, 0, canale1.ch_tb.VPID)
            objCanale.pcr_pid = If(canale1.ch_tb.PCRPID = -1, 0, canale1.ch_tb.PCRPID)
            objCanale.prog_number = canale1.ch_tb.SID
            objCanale.pmt_pid = If(canale1.ch_tb.PMTPID = -1, 0, canale1.ch_tb.PMTPID)
            objCanale.tuner1_valid = If(canale1.ch_tb.tunerA, 1, 0)
            objCanale.tuner2_valid = If(canale1.ch_tb.tunerB, 1, 0)
            objCanale.h264_flag = 0 '0x10 bit
            Dim fav_grp_temp As UInteger = 0
            Dim fav_grp_key As UInteger = 1
            ' Each favourites row for this channel contributes its bouquet index plus one, which
            ' the shift turns back into bit IDBouquet.
            For Each canaleTemp As Integer In (From tb1 In w_tb_ListaPreferiti
                                               Where tb1.idChannel = canale1.ch_tb.id
                                               Select tb1.IDBouquet + 1)
                ' Bouquet 0 sets bit 0 and bouquet 3 sets bit 3, so a channel in both gets fav_grp
                ' 1 + 8 = 9.
                fav_grp_temp += (fav_grp_key << canaleTemp - 1)
            Next
            objCanale.fav_grp = fav_grp_temp
            objCanale.pmt_version = 0
            objCanale.service_type = canale1.ch_tb.Servicetype
            objCanale.audio_channel = 2
            objCanale.audio_select = 0
            objCanale.user_modified_flag = 0
            objCanale.lock_flag = If(canale1.ch_tb.lock, 1, 0)
            objCanale.skip_flag = If(canale1.ch_tb.skip, 1, 0)
            objCanale.audio_volume = 13 '0x0f  ==> indice 
            objCanale.mpeg4_flag = 0 '0x01
            objCanale.nvod_srch_flag = 0 '0x01 
            ' Terrestrial channels get signal_type 2; all others get 1.
            objCanale.signal_type = If(canale1.ch_tb.satPos = 8888, 2, 1)   '0x01
            objCanale.hd_flag = If(canale1.ch_tb.HD, 1, 0)
            objCanale.mheg5_exist = 0    '0x01
            ' LCN_true is 0 only when ServiceNumber is 0, and LCN maps -1 to 0.
            objCanale.LCN_true = If(canale1.ch_tb.ServiceNumber = 0, 0, 1) '0x01 lcn flag true = to-use
            objCanale.LCN = If(canale1.ch_tb.ServiceNumber = -1, 0, canale1.ch_tb.ServiceNumber)   '0x1fff position
            objCanale.fscan_flg = 0
            objCanale.reserved = 0
            objCanale.country = 0
            objCanale.provider_lock = 0
            objCanale.subtitle_pid = If(canale1.ch_tb.SubtitlePD = -1, 0, canale1.ch_tb.SubtitlePD)
            objCanale.teletext_pid = If(canale1.ch_tb.TeletextPID = -1, 0, canale1.ch_tb.TeletextPID)
            objCanale.cur_audio = 0
            objCanale.cas_count = 0
            objCanale.cas_sysid = ""
            objCanale.sconosciuto_count = 0
            objCanale.sconosciuto = ""
            objCanale.audio_count = canale1.ch_tb.Audio_num
            objCanale.audio_pid = canale1.ch_tb.Audio_pid
            ' Audio language and type are translated through the ALi3612 lookup tables by
            ' CercaDescrizione.
            objCanale.audio_lang = CercaDescrizione(canale1.ch_tb.Audio_Lang, 1, wtb_ALi3612_AudioLanguage)
            objCanale.audio_type = CercaDescrizione(canale1.ch_tb.Audio_type, 1, wtb_ALi3612_TypeAudio)
            Dim NomeCan As String = canale1.ch_tb.NomeCanale
            NomeCan = Left(NomeCan, 32)
            ' Channel and provider names are cut to 32 characters, with length fields twice the
            ' character count.
            objCanale.name_len = NomeCan.Length * 2
            objCanale.service_name = NomeCan
            Dim NomePrv As String = canale1.ch_tb.Provider
            NomePrv = Left(NomePrv, 32)
            objCanale.provider_name_len = NomePrv.Length * 2
            objCanale.service_provider_name = NomePrv

            w_tb_ALi3612_Ch.Add(objCanale)

            'inserisco elemento su lista temporanea dei canali
            Dim objPrefAli3612 As New ALi3612_PREF_channel
            ' Same sat, tp and prog ids as the programme node just added, so a favourite built
            ' from this entry points at that node.
            objPrefAli3612.sat_id = canale1.tp_tb.sat_id
            objPrefAli3612.tp_id = canale1.tp_tb.tp_id
            objPrefAli3612.prog_id = ProgId
            objPrefAli3612.id_gruppo = canale1.ch_tb.id
            tb_tempList.Add(objPrefAli3612)

            ' Remembered so the next channel can tell whether it is on a new transponder.
            oldTpId = canale1.tp_tb.tp_id
            ProgId += 1

            newRef += 1
        Next


        'elenco gruppi
        w_tb_ALi3612_Grup.Clear()
        ' Both tables are rebuilt from w_tb_ListaPreferiti alone.
        w_tb_ALi3612_Fav.Clear()
        'carico i preferiti gruppi
        For Each PrefUser As ListaPreferiti In w_tb_ListaPreferiti
            ' Rows with FavoriteType -1 and no channel name define groups; all other rows are
            ' channel memberships.
            If PrefUser.FavoriteType = -1 And PrefUser.CanaleName = "" Then
                Dim objGro As New ALi3612_GRUPPO_node
                ' Group ids are IDBouquet + 1, so bouquet 0 becomes group 1, matching bit 0 of
                ' fav_grp.
                objGro.gruppo_id = PrefUser.IDBouquet + 1
                objGro.Descr_gruppo = PrefUser.BouquetName
                w_tb_ALi3612_Grup.Add(objGro)
            Else
                Dim idCanale = PrefUser.idChannel
                Dim objAppoPref As ALi3612_PREF_channel
                ' Find returns the first entry for the channel, so a channel joined to several
                ' transponders is referenced through its first placement. A channel that was never
                ' written is skipped.
                objAppoPref = tb_tempList.Find(Function(pref) pref.id_gruppo = idCanale)
                If objAppoPref Is Nothing Then
                    Continue For
                End If
                Dim objPref As New ALi3612_PREF_channel
                objPref.prog_id = objAppoPref.prog_id
                objPref.sat_id = objAppoPref.sat_id
                objPref.tp_id = objAppoPref.tp_id
                objPref.Descr_channel = PrefUser.CanaleName
                objPref.id_gruppo = PrefUser.IDBouquet + 1
                w_tb_ALi3612_Fav.Add(objPref)
            End If
        Next

        'Completo istanze con gruppi liberi
        Dim maxGruo As Integer = w_tb_ALi3612_Grup.Count + 1
        For newG As Integer = maxGruo To 32 'ALi texte list size
            Dim objGro As New ALi3612_GRUPPO_node
            objGro.gruppo_id = newG
            objGro.Descr_gruppo = "Fav Group " & newG.ToString
            w_tb_ALi3612_Grup.Add(objGro)
        Next

    End Sub

#End Region


End Module
