' Trims the channel, favourites and satellite lists to fixed capacity limits after the user
' confirms, and reads binary records from an ALi3612-style channel database. Adeguamento_ALi3612
' fills the w_ working lists from the tb_ source lists and shortens names with CleanInput.
' leggiPosBloccoUSERDB must run first: it walks the block headers and sets Blocco_START_userdb and
' the wOFFSET_ search offsets. The buffer_ readers each seek to posizione + offset, decode one
' packed record, append it to its w_tb_ALi3612_ list, store the end position in pos_curr and move
' the reader back to where it was. buffer_UD01 looks up each favourite in w_tb_ALi3612_Ch, so
' buffer_Ch must fill that list first.
Imports System.IO
Imports System.Text

Partial Module Modulo_ALi3612

    ''' <summary>
    ''' Returns False, with no list touched, if the user declines. Otherwise it rebuilds
    ''' w_tb_ListaPreferiti, w_tb_ListaCanaliGenerali and w_tb_ListaSatelliti and returns True.
    ''' </summary>
    Public Function Adeguamento_ALi3612() As Boolean
        'controllo se numero canali e prodotti < massimo ****************************************************
        Dim miamsg As New frmMessageBox("Input", messageIcon.info, Replace(Replace(Replace(Replace(Replace(msg031, "XXX", wtb_TipoSistema.First(Function(cc) cc.key = 2).Descrizione), "YYY", (32).ToString), "ZZZ", (300).ToString), "WWW", (6000).ToString), "{", vbLf))
        miamsg.ShowDialog()
        If miamsg.Risposta = False Then Return False

        ' Handles pending window messages so the form can repaint after the dialog closes and
        ' before the loops run.
        Application.DoEvents()

        ' irowID counts bouquet header rows and irowcount counts channels in the current bouquet.
        ' irowIDGen numbers every row kept, starting from 0.
        Dim irowcount As Integer = 0
        Dim irowID As Integer = 0
        Dim irowIDGen As Integer = -1
        '***************************************************************************************************************************************************************************
        '***************************************************************** ADEGUAMENTO BOUQUETS ************************************************************************************
        '***************************************************************************************************************************************************************************
        w_tb_ListaPreferiti.Clear()
        'aggiorno il numero di canali da leggere x evitare overflow
        For Each tbapp In tb_ListaPreferiti.Where(Function(tb1) tb1.satPos <> 9999)
            Dim itbapp As New ListaPreferiti
            With itbapp
                .IDBouquet = tbapp.IDBouquet
                .IDPreferiti = tbapp.IDPreferiti
                .idChannel = tbapp.idChannel
                .satPos = tbapp.satPos
                ' Names are cleaned, then cut to at most 32 characters.
                .NomeSatellite = Left(CleanInput(tbapp.NomeSatellite), 32)
                .BouquetName = Left(CleanInput(tbapp.BouquetName), 32)
                .CanaleName = Left(CleanInput(tbapp.CanaleName), 32)
                .TypeBouquet = tbapp.TypeBouquet
                .SID = tbapp.SID
                .FavoriteType = tbapp.FavoriteType

                'cerco dei canali non associati
                If (tbapp.FavoriteType = -1 And tbapp.CanaleName = "") Then
                    ' A header row with FavoriteType -1 and an empty channel name opens a new
                    ' bouquet and resets the per-bouquet channel count.
                    irowID += 1
                    irowcount = 0
                    ' The 33rd header ends the whole pass, so at most 32 bouquets are written.
                    If irowID > 32 Then Exit For
                    irowIDGen += 1
                    'cerco i canali x dividerlo per bouquets
                    .IDBouquet = irowID - 1
                    .IDPreferiti = irowIDGen
                    w_tb_ListaPreferiti.Add(itbapp)
                ElseIf tbapp.FavoriteType = 1 AndAlso irowcount < 300 Then
                    irowcount += 1
                    irowIDGen += 1
                    .IDPreferiti = irowIDGen
                    .IDBouquet = irowID - 1
                    w_tb_ListaPreferiti.Add(itbapp)
                Else
                    ' Rows of any other FavoriteType are skipped.
                    Continue For
                End If
            End With
        Next
        '*********************************************************************************************************
        '----------------------------------ADEGUAMENTO CANALI GENERALI -----------------------------------
        '*********************************************************************************************************
        Dim wtbCanali = tb_ListaCanaliGenerali.Where(Function(tbapp) tbapp.IPTV = False)
        ' Intersect and Except below return distinct ids, so a channel listed in several bouquets
        ' is counted and added once.
        Dim w_tb_all = From cust In wtbCanali Select cust.id
        Dim w_FFF_tbPreferiti = From emp In w_tb_ListaPreferiti Select emp.idChannel

        'vedo tutti i canali presenti nella lista preferiti
        Dim cmn = w_tb_all.Intersect(w_FFF_tbPreferiti)


        'prendo tutti i canali non presenti in favorites
        Dim tbCanaliNoFav = (From cust In wtbCanali Select cust.id).Except(From emp In w_tb_ListaPreferiti Select emp.idChannel)

        'conto tutti i canali
        Dim j = wtbCanali.Count
        Dim i = tbCanaliNoFav.Count
        Dim k = cmn.Count

        ' Channels found in favourites go first, so they are never cut by the 6000 limit below.
        w_tb_ListaCanaliGenerali.Clear()
        For Each tb In cmn
            Dim tbtp = tb
            ' Find returns the first channel with that id.
            Dim tbc = tb_ListaCanaliGenerali.Find(Function(cust) cust.id = tbtp)
            If tbc.Provider Is Nothing Then tbc.Provider = ""
            If tbc.NomeCanale Is Nothing Then tbc.NomeCanale = ""

            ' Only names longer than 32 characters pass through CleanInput. Shorter names keep
            ' their accented characters.
            If tbc.NomeCanale.Length > 32 Then tbc.NomeCanale = Left(CleanInput(tbc.NomeCanale), 32)
            If tbc.Provider.Length > 32 Then tbc.Provider = Left(CleanInput(tbc.Provider), 32)
            If tbc.NomeSatellite.Length > 32 Then tbc.NomeSatellite = Left(CleanInput(tbc.NomeSatellite), 32)
            w_tb_ListaCanaliGenerali.Add(tbc)
        Next


        '*********************************************************************************************************
        '----------------------------------ADEGUAMENTO CANALI NON IN AREA PREFERITI -----------------------------------
        '*********************************************************************************************************
        Dim tmpcount As Integer = k

        For Each tb In tbCanaliNoFav
            Dim tbtp = tb
            Dim tbc = tb_ListaCanaliGenerali.Find(Function(cust) cust.id = tbtp)
            ' tmpcount starts at the number of favourite channels. Example: with 5800 favourites,
            ' 200 more are added, and the 201st raises tmpcount to 6001 and ends the loop.
            tmpcount += 1
            If tbc.Provider Is Nothing Then tbc.Provider = ""
            If tbc.NomeCanale Is Nothing Then tbc.NomeCanale = ""

            If tmpcount > 6000 Then Exit For

            If tbc.NomeCanale.Length > 32 Then tbc.NomeCanale = Left(CleanInput(tbc.NomeCanale), 32)
            If tbc.Provider.Length > 32 Then tbc.Provider = Left(CleanInput(tbc.Provider), 32)
            If tbc.NomeSatellite.Length > 32 Then tbc.NomeSatellite = Left(CleanInput(tbc.NomeSatellite), 32)

            w_tb_ListaCanaliGenerali.Add(tbc)
        Next


        '*********************************************************************************************************
        '---------------------------------- ADEGUAMENTO Satelliti (max 255 satelliti -----------------------------------
        '*********************************************************************************************************

        Dim irowSatCount As Integer = 0
        ' irowSatIDGen counts distinct positions seen. irowSatID holds the current position and
        ' starts at -1, so the first row opens a group.
        Dim irowSatIDGen As Integer = 0
        Dim irowSatID As Integer = -1
        w_tb_ListaSatelliti.Clear()
        'aggiorno il numero di canali da leggere x evitare overflow
        For Each tbapp In tb_ListaSatelliti.Where(Function(tb1) tb1.position <> 9999).OrderBy(Function(tb1) tb1.position).ThenBy(Function(tb1) tb1.frequency).ThenBy(Function(tb1) tb1.polarization).ThenBy(Function(tb1) tb1.symbol_rate).ThenBy(Function(tb1) tb1.fec_inner)
            If tbapp.position <> irowSatID Then
                irowSatIDGen += 1
                irowSatCount = 0
                irowSatID = tbapp.position
                ' Stops once a 256th distinct position appears, which keeps at most 255 positions.
                If irowSatIDGen > 255 Then Exit For
            End If
            irowSatCount += 1

            ' Within one position only the first 1500 rows in sort order are kept. Later rows are
            ' skipped while the loop keeps looking for the next position.
            If irowSatCount > 1500 Then
                Continue For
            End If
            w_tb_ListaSatelliti.Add(tbapp)
        Next



        Return True
    End Function

    ''' <summary>
    ''' Turns text into a reduced character set for the receiver. Some accented vowels become the
    ''' bare vowel plus an apostrophe, for example "Città" becomes "Citta'". A few symbols become a
    ''' space or an apostrophe.
    ''' </summary>
    Public Function CleanInput(ByVal strIn As String) As String
        strIn = Replace(strIn, "ì", "i'")
        strIn = Replace(strIn, "é", "e'")
        strIn = Replace(strIn, "è", "e'")
        strIn = Replace(strIn, "ò", "o'")
        strIn = Replace(strIn, "à", "a'")
        strIn = Replace(strIn, "ù", "u'")
        strIn = Replace(strIn, "ç", "c")
        strIn = Replace(strIn, "°", "'")
        strIn = Replace(strIn, "§", " ")
        strIn = Replace(strIn, "^", " ")
        strIn = Replace(strIn, "£", " ")
        Try
            ' The first pattern deletes every character outside the range from space to "}", which
            ' removes control characters, "~" and all non-ASCII. The second replaces a space
            ' followed by more whitespace with a single space, so "Rai   Uno" becomes "Rai Uno".
            ' Any regex exception gives an empty string.
            Return System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(strIn, "[^ -}]", ""), " \s+", " ")
        Catch
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Reads one satellite record at posizione + offset. The reader's position is saved first and
    ''' put back on success.
    ''' </summary>
    Public Function buffer_SAT(ByRef buff As BinaryReader, ByVal offset As Integer, ByVal posizione As Long) As Boolean
        Dim tbSAT As New BinaryWriter(New MemoryStream)
        Dim buffy() As Byte
        Dim numero As UInt32
        Dim current_pos As Long
        Dim tb_temp As New ALi3612_SAT_node

        buffer_SAT = False
        current_pos = buff.BaseStream.Position
        buff.BaseStream.Position = posizione + offset

        'carico header
        numero = buff.ReadUInt32
        ' The 32-bit header packs three fields: bits 0–9, bits 10–19 and bits 20–31.
        With tb_temp
            .sat_id = numero And &H3FFUI
            .sat_id = (numero And &HFFC00UI) >> 10
            .sat_id = (numero And &HFFF00000UI) >> 20

            ' The length byte counts itself, so nextpoint_sat - 1 bytes of record body follow it.
            nextpoint_sat = buff.ReadByte
            buffy = buff.ReadBytes(nextpoint_sat - 1)
            If Carica_buff_Sat(tb_temp, buffy) = False Then
                Return False
            Else
                w_tb_ALi3612_Sat.Add(tb_temp)
                buffer_SAT = True

                ' pos_curr receives the position just past this record before the reader is moved
                ' back to its saved position.
                pos_curr = buff.BaseStream.Position
                buff.BaseStream.Position = current_pos

                Return True
            End If

        End With

    End Function

    ''' <summary>
    ''' Reads one transponder record at posizione + offset, with the same header layout and position
    ''' handling as buffer_SAT.
    ''' </summary>
    Public Function buffer_TP(ByRef buff As BinaryReader, ByVal offset As Integer, ByVal posizione As Long) As Boolean
        Dim buffy() As Byte
        Dim numero As UInt32
        Dim current_pos As Long
        Dim tb_temp As New ALi3612_TP_node

        buffer_TP = False
        current_pos = buff.BaseStream.Position
        buff.BaseStream.Position = posizione + offset

        'carico header
        numero = buff.ReadUInt32
        With tb_temp
            .sat_id = numero And &H3FFUI 'sat_id
            .tp_id = (numero And &HFFC00UI) >> 10 'tp_id
            .sat_id = (numero And &HFFF00000UI) >> 20

            ' The length byte is stored, but the body read is always 21 bytes.
            nextpoint_tp = buff.ReadByte

            buffy = buff.ReadBytes(21)
            If Carica_buff_tp(tb_temp, buffy) = False Then
                Return False
            Else

                buffer_TP = True
                w_tb_ALi3612_Tp.Add(tb_temp) 'salvo dati in lista TRANSPONDER

                pos_curr = buff.BaseStream.Position
                buff.BaseStream.Position = current_pos

                Return True
            End If

        End With
    End Function


    ''' <summary>
    ''' Reads one program record. Example: header &amp;H00500C03 gives prog_id 3 (bits 0–9), tp_id 3
    ''' (bits 10–19) and sat_id 5 (bits 20–31).
    ''' </summary>
    Public Function buffer_Ch(ByRef buff As BinaryReader, ByVal offset As Integer, ByVal posizione As Long) As Boolean
        Dim buffy() As Byte
        Dim numero As UInt32
        Dim current_pos As Long
        Dim tb_temp As New ALi3612_PROG_node

        buffer_Ch = False
        current_pos = buff.BaseStream.Position
        buff.BaseStream.Position = posizione + offset

        'carico header
        numero = buff.ReadUInt32
        With tb_temp
            .prog_id = numero And &H3FFUI 'prog_id
            .tp_id = (numero And &HFFC00UI) >> 10 'tp_id
            .sat_id = (numero And &HFFF00000UI) >> 20 'sat_id

            nextpoint_ch = buff.ReadByte

            ' As with satellites, the length byte includes itself.
            buffy = buff.ReadBytes(nextpoint_ch - 1)
            If Carica_buff_PROG(tb_temp, buffy) = False Then
                Return False
            Else

                w_tb_ALi3612_Ch.Add(tb_temp)
                buffer_Ch = True

                pos_curr = buff.BaseStream.Position
                buff.BaseStream.Position = current_pos

                Return True
            End If

        End With
    End Function

    ''' <summary>
    ''' Decompresses the favourites data with SevenZipSharp and rebuilds w_tb_ALi3612_Fav. It
    ''' returns True only if every favourite matches a loaded program.
    ''' </summary>
    Public Function buffer_UD01(ByVal buff_pref As BinaryReader, ByVal offset As Integer) As Boolean
        Dim temp As ALi3612_PREF_channel
        Dim posizione As Long
        Dim buffy() As Byte
        Dim numero As UInt32
        Dim current_pos As Long

        posizione = Blocco_START_userdb

        buffer_UD01 = False
        current_pos = buff_pref.BaseStream.Position

        Try
            ' The 7z native library is loaded from the application folder.
            SevenZip.SevenZipBase.SetLibraryPath(AppDomain.CurrentDomain.BaseDirectory & "\7z.dll")
            ' ReadBytes asks for the full stream length, so everything from the current position
            ' to the end is decompressed as one archive.
            buffy = SevenZip.SevenZipExtractor.ExtractBytes(buff_pref.ReadBytes(buff_pref.BaseStream.Length))
            Dim tb_temp As New BinaryReader(New MemoryStream(buffy))

            'carico i favoriti in lista
            For i As Integer = 1 To 32
                ' Each of the 32 groups starts with a UInt32 count of the favourites in that
                ' group. A count above 300 ends the parsing early, but the result is still True.
                Dim curr_stream_len As UInt32 = tb_temp.ReadUInt32
                If curr_stream_len > 300 Then Exit For

                'scorro tutti i canali favoriti del gruppo
                For ab As Integer = 1 To curr_stream_len
                    temp = New ALi3612_PREF_channel
                    'carico header
                    numero = tb_temp.ReadUInt32
                    With temp
                        .prog_id = numero And &H3FFUI 'prog_id
                        .tp_id = (numero And &HFFC00UI) >> 10 'tp_id
                        .sat_id = (numero And &HFFF00000UI) >> 20 'sat_id
                        ' Group numbers here are 1-based.
                        .id_gruppo = i

                        'cerco il canale nuovo
                        Dim idIstanza As Integer = w_tb_ALi3612_Ch.FindIndex(Function(cust) cust.prog_id = temp.prog_id And cust.tp_id = temp.tp_id And cust.sat_id = temp.sat_id)
                        ' A favourite matches a program only when all three packed ids are equal.
                        If idIstanza <> -1 Then
                            .Descr_channel = w_tb_ALi3612_Ch(idIstanza).service_name
                            w_tb_ALi3612_Fav.Add(temp)
                        Else
                            ' One unmatched favourite discards every favourite collected so far.
                            w_tb_ALi3612_Fav.Clear()
                            buffer_UD01 = False
                            pos_curr = buff_pref.BaseStream.Position
                            buff_pref.BaseStream.Position = current_pos
                            Return False
                        End If
                    End With
                Next
                ' Each group is a fixed block with 300 four-byte slots, so the unused slots are
                ' skipped. Example: count 10 reads 40 bytes and skips 1160.
                tb_temp.BaseStream.Position += 1200 - curr_stream_len * 4
            Next
            ' The success path falls through to the end, so this value is what the function
            ' returns.
            buffer_UD01 = True
        Catch ex As Exception
            Return False
        End Try

        pos_curr = buff_pref.BaseStream.Position
        buff_pref.BaseStream.Position = current_pos

    End Function


    ''' <summary>
    ''' Follows the chain of block headers from position 0 to the block whose name contains
    ''' "userdb". It checks the first header's version against tipoALI 2 or 6, then finds three byte
    ''' patterns after that block.
    ''' </summary>
    Public Function leggiPosBloccoUSERDB(ByVal blocco As BinaryReader, ByVal tipoALI As Integer) As Boolean
        Dim tbALi3612 As ALi3612_Header
        Dim Versione As String = ""
        ' The UD01 and favourites offsets stay -1, and the userdb offset stays 0, when their
        ' pattern is not found.
        wOFFSET = 0
        wOFFSET_userdb = 0
        wOFFSET_pref = -1
        wOFFSET_UD01 = -1
        Try
            Do
                tbALi3612 = New ALi3612_Header
                blocco.BaseStream.Position = 0 + wOFFSET
                ' Each 4-byte field is turned into text by ArrayByte16String and parsed as a
                ' hexadecimal number.
                tbALi3612.ID = CLng("&H" & ArrayByte16String(blocco.ReadBytes(4)))
                tbALi3612.LENGTH = CLng("&H" & ArrayByte16String(blocco.ReadBytes(4)))
                tbALi3612.OFFSET = CLng("&H" & ArrayByte16String(blocco.ReadBytes(4)))
                tbALi3612.CRC = ArrayByte16String(blocco.ReadBytes(4))
                tbALi3612.Nome = Encoding.UTF8.GetString(blocco.ReadBytes(16))
                ' The name is cut at the first null. If the 16 bytes hold no null, InStr gives 0,
                ' Mid gets a length of -1 and throws, and the Catch returns False.
                tbALi3612.Nome = Mid(tbALi3612.Nome, 1, InStr(tbALi3612.Nome, vbNullChar) - 1)
                tbALi3612.versione = Encoding.UTF8.GetString(blocco.ReadBytes(16))
                tbALi3612.versione = Mid(tbALi3612.versione, 1, InStr(tbALi3612.versione, vbNullChar) - 1)
                ' Only the first header's version is used for the model check below.
                If wOFFSET = 0 Then Versione = tbALi3612.versione
                If InStr(tbALi3612.Nome.ToLower, "userdb") > 0 Then
                    ' The userdb data begins 128 bytes after its header.
                    Blocco_START_userdb = wOFFSET + 128
                    Exit Do
                End If
                ' OFFSET is the distance to the next header, so the walk goes header by header
                ' until a name containing userdb is found, an OFFSET of zero ends the chain, or a
                ' read past the end throws.
                If tbALi3612.OFFSET = 0 Then Return False
                wOFFSET += tbALi3612.OFFSET
            Loop
            ' tipoALI 2 needs "M3612" in the version and tipoALI 6 needs "M3516". Any other
            ' tipoALI skips both checks.
            If InStr(Versione.ToUpper, "M3612") = 0 And tipoALI = 2 Then
                Return False
            End If
            If InStr(Versione.ToUpper, "M3516") = 0 And tipoALI = 6 Then
                Return False
            End If
            blocco.BaseStream.Position = Blocco_START_userdb
            Dim pos As List(Of Integer)
            ' The search runs over the bytes from the userdb start to the end, so a match index is
            ' relative to Blocco_START_userdb, and the last match is used.
            pos = SearchBytePattern(UD01_header, blocco.ReadBytes(blocco.BaseStream.Length))
            If pos.Count > 0 Then
                wOFFSET_UD01 = pos(pos.Count - 1) + 0 + Blocco_START_userdb
            End If

            blocco.BaseStream.Position = Blocco_START_userdb
            pos = SearchBytePattern(wbuffsearchpos, blocco.ReadBytes(blocco.BaseStream.Length))
            If pos.Count > 0 Then
                ' The userdb offset points 4 bytes past the last match of wbuffsearchpos.
                wOFFSET_userdb = pos(pos.Count - 1) + 4 + Blocco_START_userdb
            End If

            blocco.BaseStream.Position = Blocco_START_userdb
            pos = SearchBytePattern(wbuffsearchpref, blocco.ReadBytes(blocco.BaseStream.Length))
            If pos.Count > 0 Then
                If tipoALI = 2 Then
                    ' The favourites offset is a fixed distance before the last match, and that
                    ' distance depends on the model. Any other tipoALI leaves it at -1.
                    wOFFSET_pref = pos(pos.Count - 1) - 3132 + Blocco_START_userdb
                End If
                If tipoALI = 6 Then
                    wOFFSET_pref = pos(pos.Count - 1) - 3468 + Blocco_START_userdb
                End If
            End If
            ' Reaching here means the userdb header was found and the version check passed, even
            ' if a search found nothing.
            Return True

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Decodes the satellite record body field by field in a fixed order. Any read past the end of
    ''' the buffer throws, and the Catch returns False.
    ''' </summary>
    Public Function Carica_buff_Sat(ByRef buf2 As ALi3612_SAT_node, ByVal buffbyte() As Byte) As Boolean
        Dim tmp_byte As Byte
        Dim tmp16 As UInt16
        Try
            Dim tbTMp As BinaryReader = New BinaryReader(New MemoryStream(buffbyte))

            buf2.sat_orbit = tbTMp.ReadUInt16
            ' Each masked field is shifted down by its lowest bit. Example: a polarization byte of
            ' &H2B would give pol 3, k22 0, v12 1 and toneburst 2.
            tmp16 = tbTMp.ReadUInt16 '2 byte con 5 campi su 16 bit ognuno
            buf2.selected_flag = tmp16 And &H1 '1 bit
            buf2.tuner1_valid = (tmp16 And &H2) >> 1 '1 bit
            buf2.tuner2_valid = (tmp16 And &H4) >> 2 '1 bit
            buf2.reserve_1 = (tmp16 And &HFFF8US) >> 3 '13 bit
            tmp_byte = tbTMp.ReadByte
            buf2.lnb_power = tmp_byte And &H1 '1 bit
            buf2.lnb_type = (tmp_byte And &HFE) >> 1 '7 bit

            tmp_byte = tbTMp.ReadByte
            buf2.pol = tmp_byte And &H3  '2 bit
            buf2.k22 = (tmp_byte And &H4) >> 2 '1 bit
            buf2.v12 = (tmp_byte And &H8) >> 3 '1 bit
            buf2.toneburst = (tmp_byte And &H30) >> 4 '2 bit
            buf2.reserve_2 = (tmp_byte And &HC0) >> 6 '2 bit


            buf2.lnb_low = tbTMp.ReadUInt16
            buf2.lnb_high = tbTMp.ReadUInt16

            tmp_byte = tbTMp.ReadByte
            buf2.DiSEqC_type = tmp_byte And &HF '4 bit
            buf2.DiSEqC_port = (tmp_byte And &HF0) >> 4 '4 bit

            tmp_byte = tbTMp.ReadByte
            buf2.DiSEqC11_type = tmp_byte And &HF '4 bit
            buf2.DiSEqC11_port = (tmp_byte And &HF0) >> 4 '4 bit

            ' Positioner word: type in bits 0–2, position in bits 3–10, reserve in bits 11–15.
            tmp16 = tbTMp.ReadUInt16 'carico positioner a 16bit
            buf2.positioner_type = tmp16 And &H7 '3 bit
            buf2.position = (tmp16 And &H7F8) >> 3 '8 bit
            buf2.reserve_3 = (tmp16 And &HF800) >> 11 '5 bit

            tmp_byte = tbTMp.ReadByte
            buf2.lnb_power_2 = tmp_byte And &H1 '1 bit
            buf2.lnb_type_2 = (tmp_byte And &HFE) >> 1 '7 bit

            ' The second tuner block repeats the layout of the first one.
            tmp_byte = tbTMp.ReadByte
            buf2.pol_2 = tmp_byte And &H3 '2 bit
            buf2.k22_2 = (tmp_byte And &H4) >> 2 '1 bit
            buf2.v12_2 = (tmp_byte And &H8) >> 3 '1 bit
            buf2.toneburst_2 = (tmp_byte And &H30) >> 4 '2 bit
            buf2.reserve_1_2 = (tmp_byte And &HC0) >> 6 '2 bit


            buf2.lnb_low_2 = tbTMp.ReadUInt16
            buf2.lnb_high_2 = tbTMp.ReadUInt16

            tmp_byte = tbTMp.ReadByte
            buf2.DiSEqC_type_2 = tmp_byte And &HF '4 bit
            buf2.DiSEqC_port_2 = (tmp_byte And &HF0) >> 4 '4 bit

            tmp_byte = tbTMp.ReadByte
            buf2.DiSEqC11_type_2 = tmp_byte And &HF '4 bit
            buf2.DiSEqC11_port_2 = (tmp_byte And &HF0) >> 4 '4 bit

            tmp16 = tbTMp.ReadUInt16 'carico positioner a 16bit
            buf2.positioner_type_2 = tmp16 And &H7 '3 bit
            buf2.position_2 = (tmp16 And &H7F8) >> 3 '8 bit
            buf2.reserve_2_2 = (tmp16 And &HF800) >> 11 '5 bit

            ' name_len is passed to ReadUnicode to read the name.
            buf2.name_len = tbTMp.ReadByte

            ' The bytes are decoded as UTF-16 and all null characters are removed.
            buf2.sat_name = Replace(Encoding.Unicode.GetString(ReadUnicode(tbTMp, buf2.name_len)), vbNullChar, "")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
