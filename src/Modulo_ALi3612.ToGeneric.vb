' Converts the receiver's satellite, transponder, channel, group and favourite tables into three
' generic lists: satellites with their transponders, general channels and favourites. The
' satellite list is built first, one entry per satellite and transponder pair. The channel pass
' then joins each channel to its satellite and transponder, assigns sequential ids, and records in
' a local table which sat_id, tp_id and prog_id received each id. The favourites pass uses that
' record to find the generated channel, so it must run after the channel list is filled. Each
' code-to-text lookup uses First, which throws when the code is absent from its table.
Partial Module Modulo_ALi3612

  ''' <summary>
  ''' Returns True on completion; a failing lookup raises an exception instead of returning False.
  ''' </summary>
  Public Function ALi3612_to_Generic() As Boolean

    w_tb_ListaSatelliti.Clear()

    ' The Group Join followed by From over the group acts as an inner join, so a satellite without
    ' transponders yields no row and one with three transponders yields three rows, each repeating
    ' the satellite's LNB settings.
    Dim qSatSat = From sat In w_tb_ALi3612_Sat Group Join tp In w_tb_ALi3612_Tp
                  On sat.sat_id Equals tp.sat_id
                  Into SatTp = Group
                  Distinct
                  From tp In SatTp
                  Select sat_name = sat.sat_name, pos = sat.sat_orbit, bandWidth = tp.BandWidth,
                         lnb_power = sat.lnb_power, lnb_type = sat.lnb_type, v12 = sat.v12, k22 = sat.k22,
                         toneburst = sat.toneburst, lnb_low = sat.lnb_low, lnb_high = sat.lnb_high,
                         sr = tp.sym, polarity = tp.pol, fec = tp.FEC_inner, mod_type = tp.modulation,
                         standard_type = tp.tp_t2_s2, pilot = tp.pilot, roll_off = tp.roll_off,
                         NID = tp.network_id, TID = tp.t_s_id, frq = tp.frq

    ' Satellite list ids start at 0, while channel ids below start at 1.
    Dim id_sat As Integer = 0
    For Each tbALi3612_SAT In qSatSat
      ' Orbit values above 1800 are folded to negative west positions, e.g. 3450 becomes -150
      ' while 192 stays 192; flags is 2 only when the bandwidth code exceeds 4.
      Dim ele As New ListaSatelliti With {
        .id = id_sat,
        .SatName = tbALi3612_SAT.sat_name,
        .flags = If(tbALi3612_SAT.bandWidth > 4, 2, 0),
        .position = If(tbALi3612_SAT.pos > 1800, tbALi3612_SAT.pos - 3600, tbALi3612_SAT.pos),
        .lnb_power = CByte(tbALi3612_SAT.lnb_power),
        .lnb_type = (From xx In wtb_ALi3612_LNB Where xx.Id = tbALi3612_SAT.lnb_type).First.Descrizione,
        .v12 = tbALi3612_SAT.v12 <> 0,
        .k22 = tbALi3612_SAT.k22 <> 0,
        .toneburst = tbALi3612_SAT.toneburst <> 0,
        .lnb_low = CUShort(tbALi3612_SAT.lnb_low),
        .lnb_high = CUShort(tbALi3612_SAT.lnb_high),
        .NID = CType(tbALi3612_SAT.NID, Integer),
        .TID = CType(tbALi3612_SAT.TID, Integer)
      }

      ' A zero position is turned into the marker 7777 or 8888 only for the names DVB-C and DVB-T;
      ' any other zero position stays 0.
      If ele.position = 0 Then

        If tbALi3612_SAT.sat_name = "DVB-C" Then
          ele.position = 7777
        End If
        If tbALi3612_SAT.sat_name = "DVB-T" Then
          ele.position = 8888
        End If

      End If

      ' Only the 8888 marker takes the terrestrial branch, so DVB-C entries at 7777 are filled
      ' with the satellite-style fields.
      If ele.position = 8888 Then
        ' Gestione DVB-T
        ele.frequency = CType(tbALi3612_SAT.frq, Integer)
        ' Terrestrial parameters other than bandwidth are not read from the transponder; each
        ' takes the table entry with id 0.
        ele.BandWidth = (From xx In wtb_ALi3612_BandWidth Where xx.Id = tbALi3612_SAT.BandWidth).First.Descrizione
        ele.CodeRateHP = (From xx In wtb_CodeRateHP Where xx.Id = 0).First.Descrizione
        ele.CodeRateLP = (From xx In wtb_CodeRateLP Where xx.Id = 0).First.Descrizione
        ele.TrasmissionMode = (From xx In wtb_TrasmissionMode Where xx.Id = 0).First.Descrizione
        ele.GuardInterval = (From xx In wtb_GuardInterval Where xx.Id = 0).First.Descrizione
        ele.HierarchyInformation = (From xx In wtb_HierarchyInfo Where xx.Id = 0).First.Descrizione
        ele.MODD = 2
        ele.TpFTAflag = (From xx In wtb_TpFTAFlag Where xx.Id = 0).First.Descrizione

        ele.symbol_rate = 0
      Else
        ' Satellite frequencies and symbol rates are scaled by 1000, e.g. frq 11766 becomes
        ' 11766000; a result beyond the Integer range raises OverflowException.
        ele.frequency = CType(tbALi3612_SAT.frq * 1000, Integer)
        ele.symbol_rate = tbALi3612_SAT.sr * 1000
        ele.polarization = (From xx In wtb_ALi3612_pol Where xx.Id = tbALi3612_SAT.polarity).First.Descrizione
        ele.fec_inner = (From xx In wtb_ALi3612_FEC Where xx.Id = tbALi3612_SAT.fec).First.Descrizione
        ele.inversion = (From xx In wtb_Inversion Where xx.Id = 0).First.Descrizione
        ele.modulation = (From xx In wtb_Modulazione Where xx.Id = tbALi3612_SAT.mod_type).First.Descrizione
        ele.system = (From xx In wtb_StandardTrasm Where xx.Id = tbALi3612_SAT.standard_type).First.Descrizione
        ele.pilot = (From xx In wtb_Pilot Where xx.Id = tbALi3612_SAT.pilot).First.Descrizione
        ele.rolloff = (From xx In wtb_E2_RollOff Where xx.Id = tbALi3612_SAT.roll_off).First.Descrizione
      End If

      w_tb_ListaSatelliti.Add(ele)
      id_sat += 1

    Next

    ' tabCh maps each channel's sat_id, tp_id and prog_id to the id it receives in the general
    ' channel list.
    Dim tabCh As New List(Of ALi3612_PREF_channel)
    w_tb_ListaCanaliGenerali.Clear()
    tabCh.Clear()

    ' The channel is matched to its transponder on both sat_id and tp_id, so a tp_id is only
    ' meaningful within its satellite; channels without a matching satellite or transponder are
    ' left out.
    Dim qTransp = From ch_tb In w_tb_ALi3612_Ch Group Join sat_tb In w_tb_ALi3612_Sat
                  On ch_tb.sat_id Equals sat_tb.sat_id
                  Into XY = Group
                  Distinct
                  From sat_tb In XY
                  Group Join tp_tb In w_tb_ALi3612_Tp
                  On ch_tb.sat_id Equals tp_tb.sat_id And ch_tb.tp_id Equals tp_tb.tp_id
                  Into CH = Group
                  Distinct
                  From tp_tb In CH
                  Select ch_tb, sat_tb, tp_tb


    ' Starting at 1 keeps ListaCanali.id equal to the id_gruppo written into tabCh, which the
    ' favourites join relies on.
    id_sat = 1
    For Each xx In qTransp.Distinct()
      Dim ele As New ListaCanali With {
       .id = id_sat,
        .typeCanale = If(xx.ch_tb.service_type = 2, 1, 0),
        .NomeCanale = xx.ch_tb.service_name,
        .Provider = xx.ch_tb.service_provider_name,
        .NomeSatellite = xx.sat_tb.sat_name,
        .TID = CType(xx.tp_tb.t_s_id, Integer),
        .NID = CType(xx.tp_tb.network_id, Integer),
        .SID = CType(xx.ch_tb.prog_number, Integer),
         .satPos = If(xx.sat_tb.sat_orbit > 1800, xx.sat_tb.sat_orbit - 3600, xx.sat_tb.sat_orbit)}

      ' Tests the raw orbit, which matches testing satPos because a zero orbit is not folded.
      If xx.sat_tb.sat_orbit = 0 Then

        If xx.sat_tb.sat_name = "DVB-C" Then
          ele.satPos = 7777
        End If
        If xx.sat_tb.sat_name = "DVB-T" Then
          ele.satPos = 8888
        End If

      End If

      ' TrasponderFlag is -1 for terrestrial channels and 0 for the rest.
      If ele.satPos = 8888 Then
        ele.frequency = CType(xx.tp_tb.frq, Integer)
        ele.SymRate = xx.tp_tb.sym
        ele.BandWidth = (From aa In wtb_ALi3612_BandWidth Where aa.Id = xx.tp_tb.BandWidth).First.Descrizione
        ele.CodeRateHP = (From aa In wtb_CodeRateHP Where aa.Id = 0).First.Descrizione
        ele.CodeRateLP = (From aa In wtb_CodeRateLP Where aa.Id = 0).First.Descrizione
        ele.TrasmissionMode = (From aa In wtb_TrasmissionMode Where aa.Id = 0).First.Descrizione
        ele.GuardInterval = (From aa In wtb_GuardInterval Where aa.Id = 0).First.Descrizione
        ele.HierarchyInformation = (From aa In wtb_HierarchyInfo Where aa.Id = 0).First.Descrizione
        ele.MODD = 2
        ele.TpFTAflag = (From aa In wtb_TpFTAFlag Where aa.Id = 0).First.Descrizione

        ele.SymRate = 0

        ele.TrasponderFlag = -1
      Else
        ele.frequency = CType(xx.tp_tb.frq * 1000, Integer)

        ele.SymRate = xx.tp_tb.sym * 1000
        ele.Polarization = (From aa In wtb_ALi3612_pol Where aa.Id = xx.tp_tb.pol).First.Descrizione
        ele.FEC = (From aa In wtb_ALi3612_FEC Where aa.Id = xx.tp_tb.FEC_inner).First.Descrizione
        ele.Inversion = (From aa In wtb_Inversion Where aa.Id = 0).First.Descrizione
        ele.Modulation = (From aa In wtb_Modulazione Where aa.Id = xx.tp_tb.modulation).First.Descrizione
        ele.StandardTrasm = (From aa In wtb_StandardTrasm Where aa.Id = xx.tp_tb.tp_t2_s2).First.Descrizione
        ele.pilot = (From aa In wtb_Pilot Where aa.Id = xx.tp_tb.pilot).First.Descrizione
        ele.RollOff = (From aa In wtb_E2_RollOff Where aa.Id = xx.tp_tb.roll_off).First.Descrizione
        ele.TpFTAFlag = ""

        ele.TrasponderFlag = 0
      End If

      ' The namespace uses the folded position and the scaled frequency, so it must follow the
      ' branch above.
      ele.NameSpaces = CalculateNamespace(ele.satPos, ele.frequency, ele.NID, ele.TID)
      ele.VPID = CType(xx.ch_tb.video_pid, Integer)
      ele.TeletextPID = CType(xx.ch_tb.tp_id, Integer)
      ele.PCRPID = CType(xx.ch_tb.pcr_pid, Integer)
      ele.PMTPID = CType(xx.ch_tb.pmt_pid, Integer)
      ele.AC3PID = -1
      ele.VType = ""
      ele.AudioChannel = CType(xx.ch_tb.audio_channel, Integer)
      ele.AC3Delay = -1
      ele.PCMDelay = -1
      ele.SubtitlePD = CType(xx.ch_tb.subtitle_pid, Integer)
      ele.TeletextPID = CType(xx.ch_tb.teletext_pid, Integer)
      ele.SFlags = -1
      ele.ServiceNumber = xx.ch_tb.LCN

      ele.Servicetype = CType(xx.ch_tb.service_type, Integer)
      ele.Genere = -1

      ele.Audio_num = xx.ch_tb.audio_count

      ' An empty audio PID string is replaced by "0;" before it is copied.
      If xx.ch_tb.audio_pid = "" Then
        xx.ch_tb.audio_pid = "0;"
      End If
      ele.Audio_pid = xx.ch_tb.audio_pid
      ele.Audio_type = CercaDescrizione(xx.ch_tb.audio_type, 0, wtb_ALi3612_TypeAudio)
      ele.Audio_Lang = CercaDescrizione(xx.ch_tb.audio_lang, 0, wtb_ALi3612_AudioLanguage)
      ' hd_flag, lock_flag and skip_flag treat any nonzero value as set, whereas ca_mode and the
      ' tuner flags count only when exactly 1.
      ele.HD = If(xx.ch_tb.hd_flag = 0, 0, 1) <> 0
      ele.criptato = If(xx.ch_tb.ca_mode = 1, 1, 0) <> 0

      ele.blocked = False
      ele.lock = If(xx.ch_tb.lock_flag = 0, 0, 1) <> 0

      ele.newServ = False
      ' service_type 2 marks radio; every other value sets TV instead.
      ele.radio = If(xx.ch_tb.service_type = 2, 1, 0) <> 0
      ele.skip = If(xx.ch_tb.skip_flag = 0, 0, 1) <> 0

      ele.tunerA = If(xx.ch_tb.tuner1_valid = 1, 1, 0) <> 0
      ele.tunerB = If(xx.ch_tb.tuner2_valid = 1, 1, 0) <> 0
      ele.TV = If(xx.ch_tb.service_type = 2, 0, 1) <> 0

      ele.bNoSDT = False
      ele.bNoPMT = False

      ' Aggiorno le liste
      Dim ele_pr As New ALi3612_PREF_channel
      ' This record lets a favourite, stored by sat_id, tp_id and prog_id, be traced to the
      ' generated channel id.
      ele_pr.sat_id = xx.sat_tb.sat_id
      ele_pr.tp_id = xx.tp_tb.tp_id
      ele_pr.prog_id = xx.ch_tb.prog_id
      ele_pr.id_gruppo = CInt(id_sat)
      tabCh.Add(ele_pr)
      w_tb_ListaCanaliGenerali.Add(ele)
      id_sat += 1
    Next


    w_tb_ListaPreferiti.Clear()

    '   Preparo la lista preferiti da inserire in w_tb_ListaPreferiti

    Dim old_gruppo As Integer = -1
    Dim id_pre As Integer = 0

    ' Each favourite is joined to the first tabCh row with the same three keys, then to the
    ' general channel whose id equals that row's id_gruppo.
    Dim qmy = From tb_pr In w_tb_ALi3612_Fav Group Join ch In tabCh On
            tb_pr.sat_id Equals ch.sat_id And tb_pr.tp_id Equals ch.tp_id And tb_pr.prog_id Equals ch.prog_id Into tb_xx = First()
            Group Join cn In w_tb_ListaCanaliGenerali On tb_xx.id_gruppo Equals cn.id Into FV = Group
            Distinct
            From tb_ch In FV
            Select tb_pr, tb_xx, tb_ch


    For Each cc In qmy

      ' A bouquet header row is added whenever the group id differs from the previous favourite's,
      ' so groups arriving as 1, 1, 2, 1 produce headers before the first, third and fourth
      ' favourites.
      If CLng(cc.tb_pr.id_gruppo) <> old_gruppo Then
        Dim gr As New ListaPreferiti
        ' Find returns Nothing when no group has this id, and reading Descr_gruppo then throws
        ' NullReferenceException.
        gr.BouquetName = w_tb_ALi3612_Grup.Find(Function(xx) xx.gruppo_id = cc.tb_pr.id_gruppo).Descr_gruppo
        gr.FavoriteType = -1
        ' IDBouquet is zero-based: group 1 becomes bouquet 0.
        gr.IDBouquet = CInt(cc.tb_pr.id_gruppo - 1)
        gr.satPos = -1
        gr.NomeSatellite = -1
        gr.SID = -1
        gr.idChannel = -1
        gr.CanaleName = ""
        ' Header and channel rows share the id_pre counter, so IDPreferiti runs consecutively
        ' across both kinds.
        gr.IDPreferiti = id_pre
        gr.TypeBouquet = enumServiceType.TV
        old_gruppo = CInt(cc.tb_pr.id_gruppo)
        w_tb_ListaPreferiti.Add(gr)
        id_pre += 1
      End If

      ' FavoriteType 1 marks a channel row, against -1 for headers; idChannel holds the id in the
      ' general channel list.
      Dim ele2 As New ListaPreferiti With {
        .BouquetName = w_tb_ALi3612_Grup.Find(Function(xx) xx.gruppo_id = cc.tb_pr.id_gruppo).Descr_gruppo,
        .FavoriteType = 1,
        .IDBouquet = CInt(cc.tb_pr.id_gruppo - 1),
        .satPos = cc.tb_ch.satPos,
        .NomeSatellite = cc.tb_ch.NomeSatellite,
        .SID = cc.tb_ch.SID,
        .idChannel = CInt(cc.tb_xx.id_gruppo),
        .CanaleName = cc.tb_pr.Descr_channel,
        .IDPreferiti = id_pre,
        .TypeBouquet = enumServiceType.TV}

      w_tb_ListaPreferiti.Add(ele2)
      id_pre += 1
    Next


    ' tabCh is only needed for the favourites join and is emptied once the join has been consumed.
    tabCh.Clear()

    Return True
  End Function

End Module
