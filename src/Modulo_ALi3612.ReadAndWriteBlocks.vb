' Converts SAT, TP and PROG records between packed byte buffers and ALi3612 node structures, and
' adds byte-search and formatting helpers. The Carica_buff_* functions parse a record payload with
' a BinaryReader, unpacking bit fields by mask and shift. The Scrivi* functions pack the same
' fields back by shift and addition, append an id word, a self-counting length byte and the
' payload to the module-level stream v_header_A, and return its new position. Names are stored as
' UTF-16 with each byte pair swapped: ReadUnicode undoes the swap on input and WriteUnicode
' applies it on output. ControllaPassoHeader writes to the same stream, padding with 0xFF and
' writing h1 when fewer than 0xDC bytes would remain before the end of a 64 KiB block, and it
' advances the shared counter indice_h1.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO

Partial Module Modulo_ALi3612



    ''' <summary>
    ''' Parses a 20-byte TP payload: UInt32 frq, UInt16 sym, then four bit-field words and a closing
    ''' UInt32, all read little-endian by BinaryReader. The layout is the inverse of the payload
    ''' ScriviTP writes after its id word and length byte. Any exception, such as a buffer shorter
    ''' than 20 bytes, returns False, and fields set before the failure stay in buf2.
    ''' </summary>
    Public Function Carica_buff_tp(ByRef buf2 As ALi3612_TP_node, ByVal buffbyte As Byte()) As Boolean

        Try

            Dim v_resu As System.UInt16
            Dim strmReadr As BinaryReader = New BinaryReader(New MemoryStream(buffbyte))

            buf2.frq = strmReadr.ReadUInt32()
            buf2.sym = strmReadr.ReadUInt16()

            ' Bits 0–1 are pol, 2–5 FEC_inner, 6–9 single flags, 10–11 ft_type, 12–13 flags and
            ' 14–15 reserved1. For example, 0x0409 gives pol 1, FEC_inner 2 and ft_type 1.
            v_resu = strmReadr.ReadUInt16()
            buf2.pol = v_resu And &H3
            buf2.FEC_inner = (v_resu And &H3C) >> 2
            buf2.universal_22k_option = (v_resu And &H40) >> 6
            buf2.Big5_indicator = (v_resu And &H80) >> 7
            buf2.inverse = (v_resu And &H100) >> 8
            buf2.band_type = (v_resu And &H200) >> 9
            buf2.ft_type = (v_resu And &HC00) >> 10
            buf2.tp_t2_s2 = (v_resu And &H1000) >> 12
            buf2.selected_flag = (v_resu And &H2000) >> 13
            buf2.reserved1 = (v_resu And &HC000) >> 14

            Dim v_resu2 As System.UInt32
            ' Each of the four bytes is one field, lowest byte first: buffer bytes 01 02 03 04
            ' give guard_interval 1, FFT 2, modulation 3 and bandwidth 4.
            v_resu2 = strmReadr.ReadUInt32()
            buf2.guard_interval = v_resu2 And &HFF
            buf2.FFT = (v_resu2 And &HFF00) >> 8
            buf2.modulation = (v_resu2 And &HFF0000) >> 16
            buf2.bandwidth = (v_resu2 And &HFF000000) >> 24


            ' Holds three 5-bit versions (0–31) packed from bit 0 upward, with bit 15 going to
            ' reserved3.
            v_resu = strmReadr.ReadUInt16()
            buf2.sdt_ver = v_resu And &H1F
            buf2.pat_ver = (v_resu And &H3E0) >> 5
            buf2.nit_ver = (v_resu And &H7C00) >> 10
            buf2.reserved3 = (v_resu And &H8000) >> 15

            ' Bits 0–1 are preset_flag and bit 2 is usage_status; nit_pid takes the top 13 bits,
            ' so it ranges 0–8191.
            v_resu = strmReadr.ReadUInt16()
            buf2.preset_flag = v_resu And &H3
            buf2.usage_status = (v_resu And &H4) >> 2
            buf2.nit_pid = (v_resu And &HFFF8) >> 3

            ' The low half is t_s_id and the high half is network_id.
            v_resu2 = strmReadr.ReadUInt32()
            buf2.t_s_id = v_resu2 And &HFFFF
            buf2.network_id = (v_resu2 And &HFFFF0000) >> 16

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Parses a PROG payload: four packed UInt32 words, LCN, a flag word and a PID word, then
    ''' count-prefixed sconosciuto and audio arrays and two length-prefixed names. List fields are
    ''' built with &amp;=, so they append to whatever buf2 already holds; a fresh node is needed for
    ''' a clean parse. Any exception returns False and keeps the fields parsed up to that point.
    ''' </summary>
    Public Function Carica_buff_PROG(ByRef buf2 As ALi3612_PROG_node, ByVal buffbyte As Byte()) As Boolean
        '0x000000-4-29-03-31-00-37-13-09-00-FF-7F-00-00-08
        '0x7A5F40 - 34-  08-80-00-6E-0D-DD-7F-AC-16-6E-69
        '0x7A5F00   FE    0B-03-38-26-0004-09 -011E-
        '0x7A5F20 - 02-30-31-2F-54-33-2F-46-   4D-43-20-4D-54-56-

        Try

            Dim strmReadr As BinaryReader = New BinaryReader(New MemoryStream(buffbyte))
            Dim v_resu As System.UInt32  '4
            Dim v_resu16 As System.UInt16 '2

            Carica_buff_PROG = False
            ' Bits 0–1 are level, 2–3 preset_flag, 4 av_flag and 5 ca_mode. Bits 6–18 are
            ' video_pid and 19–31 are pcr_pid, 13 bits each.
            v_resu = strmReadr.ReadUInt32()
            buf2.level = v_resu And &H3
            buf2.preset_flag = (v_resu And &HC) >> 2
            buf2.av_flag = (v_resu And &H10) >> 4
            buf2.ca_mode = (v_resu And &H20) >> 5
            buf2.video_pid = (v_resu And &H7FFC0) >> 6
            buf2.pcr_pid = (v_resu And &HFFF80000) >> 19

            ' prog_number takes the low 16 bits and pmt_pid bits 16–28; bits 29–31 are single
            ' flags.
            v_resu = strmReadr.ReadUInt32()
            buf2.prog_number = v_resu And &HFFFF
            buf2.pmt_pid = (v_resu And &H1FFF0000) >> 16
            buf2.tuner1_valid = (v_resu And &H20000000) >> 29
            buf2.tuner2_valid = (v_resu And &H40000000) >> 30
            buf2.h264_flag = (v_resu And &H80000000) >> 31

            v_resu = strmReadr.ReadUInt32()
            buf2.fav_grp = v_resu
            '----------------
            v_resu = strmReadr.ReadUInt32()
            ' Bits 0–4 are pmt_version, 5–12 service_type (0–255), 13–14 audio_channel, 19–23
            ' audio_volume (0–31) and 26–28 signal_type; every other bit is a single flag.
            buf2.pmt_version = v_resu And &H1F
            buf2.service_type = (v_resu And &H1FE0) >> 5
            buf2.audio_channel = (v_resu And &H6000) >> 13
            buf2.audio_select = (v_resu And &H8000) >> 15
            buf2.user_modified_flag = (v_resu And &H10000) >> 16
            buf2.lock_flag = (v_resu And &H20000) >> 17
            buf2.skip_flag = (v_resu And &H40000) >> 18
            buf2.audio_volume = (v_resu And &HF80000) >> 19
            buf2.mpeg4_flag = (v_resu And &H1000000) >> 24
            buf2.nvod_srch_flag = (v_resu And &H2000000) >> 25
            buf2.signal_type = (v_resu And &H1C000000) >> 26
            buf2.hd_flag = (v_resu And &H20000000) >> 29
            buf2.mheg5_exist = (v_resu And &H40000000) >> 30
            ' Because v_resu is 32 bits wide, the mask keeps only bit 31, so LCN_true is 0 or 1.
            buf2.LCN_true = (v_resu And &HFFFFFFFF80000000) >> 31

            buf2.LCN = strmReadr.ReadUInt16()

            '------------
            v_resu16 = strmReadr.ReadUInt16()
            ' Bit 0 is fscan_flg, bits 1–14 are reserved and bit 15 is country.
            buf2.fscan_flg = v_resu16 And &H1
            buf2.reserved = (v_resu16 And &H7FFE) >> 1
            buf2.country = (v_resu16 And &H8000) >> 15

            v_resu = strmReadr.ReadUInt32()
            ' Bit 0 is provider_lock, bits 1–13 subtitle_pid, bits 14–26 teletext_pid and bits
            ' 27–31 cur_audio (0–31).
            buf2.provider_lock = v_resu And &H1
            buf2.subtitle_pid = (v_resu And &H3FFE) >> 1
            buf2.teletext_pid = (v_resu And &H7FFC000) >> 14
            buf2.cur_audio = (v_resu And &HF8000000) >> 27

            'legge sconosciuti
            buf2.sconosciuto_count = strmReadr.ReadByte() 'il count di sconosciuti si basa su 8 bytes.
            ' Each entry is one UInt16 stored as decimal text followed by ';'. A zero count reads
            ' nothing and leaves the field as it was, and ScriviPROG splits this text on ';' to
            ' write it back.
            For i% = 1 To buf2.sconosciuto_count

                buf2.sconosciuto &= strmReadr.ReadUInt16.ToString & ";"
            Next
            'legge le info audio
            buf2.audio_count = strmReadr.ReadByte()
            'il count delle tracce audio si basa su 16 bytes
            For i% = 1 To buf2.audio_count
                ' The low 13 bits are the audio PID and the top 3 bits the type. For example,
                ' 0x2101 gives pid 0x101 = 257 and type 1, and entries are separated by ' ; '.
                v_resu16 = strmReadr.ReadUInt16()
                buf2.audio_pid &= (v_resu16 And &H1FFF).ToString & " ; "
                buf2.audio_type &= ((v_resu16 And &HE000) >> 13).ToString & " ; "
            Next
            ' The language words follow all the PID words as a second array of the same count;
            ' they are not interleaved with the PIDs.
            For i% = 1 To buf2.audio_count
                buf2.audio_lang &= strmReadr.ReadUInt16.ToString & " ; "
            Next
            'legge il nome del service
            buf2.name_len = strmReadr.ReadByte
            ' name_len is a byte count. ReadUnicode swaps each byte pair into the little-endian
            ' order that Encoding.Unicode decodes, and any null characters are then removed.
            buf2.service_name = Replace(System.Text.Encoding.Unicode.GetString(ReadUnicode(strmReadr, buf2.name_len)), vbNullChar, "")
            ' When exactly one byte is left after the service name, it is taken as the
            ' provider-length byte. The function returns True without reading it and leaves the
            ' provider fields unchanged. With no bytes left, the ReadByte below throws and the
            ' function returns False.
            If strmReadr.BaseStream.Position = strmReadr.BaseStream.Length - 1 Then
                Return True
            End If
            'legge il nome del provider
            buf2.provider_name_len = strmReadr.ReadByte
            buf2.service_provider_name = Replace(System.Text.Encoding.Unicode.GetString(ReadUnicode(strmReadr, buf2.provider_name_len)), vbNullChar, "")

        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function


    ''' <summary>
    ''' Performs the same parse, field for field, as Carica_buff_PROG into the same
    ''' ALi3612_PROG_node. A change to the record layout has to go into both functions to keep them
    ''' reading alike.
    ''' </summary>
    Public Function Carica_buff_FAV(ByRef buf2 As ALi3612_PROG_node, ByVal buffbyte As Byte()) As Boolean
        '0x000000-4-29-03-31-00-37-13-09-00-FF-7F-00-00-08
        '0x7A5F40 - 34-  08-80-00-6E-0D-DD-7F-AC-16-6E-69
        '0x7A5F00   FE    0B-03-38-26-0004-09 -011E-
        '0x7A5F20 - 02-30-31-2F-54-33-2F-46-   4D-43-20-4D-54-56-

        Try

            Dim strmReadr As BinaryReader = New BinaryReader(New MemoryStream(buffbyte))
            Dim v_resu As System.UInt32  '4
            Dim v_resu16 As System.UInt16 '2

            Carica_buff_FAV = False
            v_resu = strmReadr.ReadUInt32()
            buf2.level = v_resu And &H3
            buf2.preset_flag = (v_resu And &HC) >> 2
            buf2.av_flag = (v_resu And &H10) >> 4
            buf2.ca_mode = (v_resu And &H20) >> 5
            buf2.video_pid = (v_resu And &H7FFC0) >> 6
            buf2.pcr_pid = (v_resu And &HFFF80000) >> 19

            v_resu = strmReadr.ReadUInt32()
            buf2.prog_number = v_resu And &HFFFF
            buf2.pmt_pid = (v_resu And &H1FFF0000) >> 16
            buf2.tuner1_valid = (v_resu And &H20000000) >> 29
            buf2.tuner2_valid = (v_resu And &H40000000) >> 30
            buf2.h264_flag = (v_resu And &H80000000) >> 31

            v_resu = strmReadr.ReadUInt32()
            buf2.fav_grp = v_resu
            '----------------
            v_resu = strmReadr.ReadUInt32()
            buf2.pmt_version = v_resu And &H1F
            buf2.service_type = (v_resu And &H1FE0) >> 5
            buf2.audio_channel = (v_resu And &H6000) >> 13
            buf2.audio_select = (v_resu And &H8000) >> 15
            buf2.user_modified_flag = (v_resu And &H10000) >> 16
            buf2.lock_flag = (v_resu And &H20000) >> 17
            buf2.skip_flag = (v_resu And &H40000) >> 18
            buf2.audio_volume = (v_resu And &HF80000) >> 19
            buf2.mpeg4_flag = (v_resu And &H1000000) >> 24
            buf2.nvod_srch_flag = (v_resu And &H2000000) >> 25
            buf2.signal_type = (v_resu And &H1C000000) >> 26
            buf2.hd_flag = (v_resu And &H20000000) >> 29
            buf2.mheg5_exist = (v_resu And &H40000000) >> 30
            buf2.LCN_true = (v_resu And &HFFFFFFFF80000000) >> 31

            buf2.LCN = strmReadr.ReadUInt16()

            '------------
            v_resu16 = strmReadr.ReadUInt16()
            buf2.fscan_flg = v_resu16 And &H1
            buf2.reserved = (v_resu16 And &H7FFE) >> 1
            buf2.country = (v_resu16 And &H8000) >> 15

            v_resu = strmReadr.ReadUInt32()
            buf2.provider_lock = v_resu And &H1
            buf2.subtitle_pid = (v_resu And &H3FFE) >> 1
            buf2.teletext_pid = (v_resu And &H7FFC000) >> 14
            buf2.cur_audio = (v_resu And &HF8000000) >> 27

            'legge sconosciuti
            buf2.sconosciuto_count = strmReadr.ReadByte() 'il count di sconosciuti si basa su 8 bytes.
            For i% = 1 To buf2.sconosciuto_count

                buf2.sconosciuto &= strmReadr.ReadUInt16.ToString & ";"
            Next
            'legge le info audio
            buf2.audio_count = strmReadr.ReadByte()
            'il count delle tracce audio si basa su 16 bytes
            For i% = 1 To buf2.audio_count
                v_resu16 = strmReadr.ReadUInt16()
                buf2.audio_pid &= (v_resu16 And &H1FFF).ToString & " ; "
                buf2.audio_type &= ((v_resu16 And &HE000) >> 13).ToString & " ; "
            Next
            For i% = 1 To buf2.audio_count
                buf2.audio_lang &= strmReadr.ReadUInt16.ToString & " ; "
            Next
            'legge il nome del service
            buf2.name_len = strmReadr.ReadByte
            buf2.service_name = Replace(System.Text.Encoding.Unicode.GetString(ReadUnicode(strmReadr, buf2.name_len)), vbNullChar, "")
            ' Uses the same one-byte-left rule as Carica_buff_PROG: the provider fields are
            ' skipped and True is returned.
            If strmReadr.BaseStream.Position = strmReadr.BaseStream.Length - 1 Then
                Return True
            End If
            'legge il nome del provider
            buf2.provider_name_len = strmReadr.ReadByte
            buf2.service_provider_name = Replace(System.Text.Encoding.Unicode.GetString(ReadUnicode(strmReadr, buf2.provider_name_len)), vbNullChar, "")

        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    '-------------------------------------------------------------------

    Public Function ReadUnicode(buff As BinaryReader, lung As Integer) As Byte()
        'l'unicode time legge a coppia: tipo: pippo
        'p = 70 00  i = 69 00 p= 70 00 p= 70 00 o= 6F 00.....

        Dim v_byte_r As Byte() = New Byte(lung - 1) {}
        Dim i As Integer

        ' Reads lung bytes in pairs and stores each pair reversed, so stream bytes 12 34 land as
        ' 34 12, ready for Encoding.Unicode. With an odd lung the final byte is neither read nor
        ' set and stays zero; with lung 0 the array is empty and nothing is read.
        For i = 0 To lung - 2 Step 2

            v_byte_r(i + 1) = buff.ReadByte
            v_byte_r(i) = buff.ReadByte

        Next

        Return v_byte_r

    End Function

    ''' <summary>
    ''' Inverse of ReadUnicode: encodes the string as little-endian UTF-16 and swaps every byte
    ''' pair, so code unit 0x0041 comes out as bytes 00 41. UTF-16 output always has an even length,
    ''' so the pair loop covers every byte.
    ''' </summary>
    Public Function WriteUnicode(ByVal stringa As String) As Byte() 'cambia la sequenza dei byte
        'l'unicode time legge a coppia: tipo: pippo
        'p = 70 00  i = 69 00 p= 70 00 p= 70 00 o= 6F 00.....
        'per scriverlo deve cambiare l'ordine
        Dim v_byte_r As Byte() = System.Text.Encoding.Unicode.GetBytes(stringa)
        Dim v_len As Integer = v_byte_r.Length
        Dim v_fuori As Byte() = New Byte(v_len - 1) {}
        Dim i As Integer

        For i = 0 To v_len - 2 Step 2

            v_fuori(i + 1) = v_byte_r(i)
            v_fuori(i) = v_byte_r(i + 1)

        Next

        Return v_fuori

    End Function
    '------------------------------------------------------
    Public Function SearchBytePattern(pattern As Byte(), bytes As Byte()) As List(Of Integer)
        ' Collects the start index of every match in ascending order; matches never overlap
        ' because of the skip after a hit.
        Dim matches As List(Of Integer) = New List(Of Integer)()

        Dim patternLength As Integer = pattern.Length
        Dim totalLength As Integer = bytes.Length
        ' pattern(0) is read before the loop, so pattern must hold at least one byte.
        Dim firstMatchByte As Byte = pattern(0)


        For i As Integer = 0 To totalLength - 1

            ' optimization to check if first bytes match before slicing byte[]


            If firstMatchByte = bytes(i) AndAlso (totalLength - i) >= patternLength Then

                ' The remaining-length test above keeps this copy inside bytes.
                Dim segment As Byte() = New Byte(patternLength - 1) {}
                Array.Copy(bytes, i, segment, 0, patternLength)

                If segment.SequenceEqual(pattern) Then
                    matches.Add(i)
                    ' Advancing the loop variable here, plus the Next step, resumes the scan just
                    ' past the match. For example, pattern AA AA in AA AA AA matches only at 0,
                    ' because the scan resumes at 2 where only one byte is left.
                    i += (patternLength - 1)
                End If
            End If

        Next

        Return matches
    End Function

    ''' <summary>
    ''' Returns the index of the first occurrence of value in list, or -1. Array.IndexOf finds each
    ''' candidate first byte and the loop compares the rest, while the While condition drops
    ''' candidates too near the end. For list 01 02 01 02 03 and value 02 03, the candidate at 1
    ''' fails and the one at 3 matches, giving 3. value must not be empty.
    ''' </summary>
    Public Function FindSequence(list() As Byte, value() As Byte) As Integer

        Dim pos As Integer = Array.IndexOf(list, value(0))


        While ((pos <> -1) AndAlso ((list.Length - pos) >= value.Length))
            Dim matched As Integer = 0

            For i As Integer = 0 To value.Length - 1
                If (value(i) <> list(pos + i)) Then
                    Exit For
                End If
                matched = matched + 1
            Next

            If (matched = value.Length) Then
                Return pos
            Else
                ' The next search starts at pos + 1, so each pass moves forward and no
                ' overlapping start is skipped.
                pos = Array.IndexOf(list, value(0), pos + 1)
            End If
        End While

        Return -1
    End Function
    '--------------------------------------
    Public Function ArrayByte2String(buffer() As Byte) As String

        Dim str As String = ""

        ' Nothing yields an empty string.
        If Not buffer Is Nothing Then
            For Each b As Byte In buffer
                ' Each byte becomes eight binary digits, left-padded with zeros: 5 becomes
                ' 00000101, and bytes 05 FF give 0000010111111111.
                str += Microsoft.VisualBasic.Right("00000000" & Convert.ToString(b, 2), 8)
            Next
        End If
        Return str

    End Function

    ''' <summary>
    ''' Renders each byte as two lowercase hex digits with no separator: bytes 0A FF give 0aff, and
    ''' Nothing gives an empty string.
    ''' </summary>
    Public Function ArrayByte16String(buffer() As Byte) As String

        Dim str As String = ""

        If Not buffer Is Nothing Then
            For Each b As Byte In buffer
                str += Microsoft.VisualBasic.Right("00000000" & Convert.ToString(b, 16), 2)
            Next
        End If
        Return str

    End Function

    Public Function ControllaPassoHeader(ByVal passo As Integer) As Integer
        Dim i% = passo

        ' Takes the offset 0x10 past passo within its 64 KiB block and checks whether 0xDC more
        ' bytes would pass 0xFFFF. For passo 0xFF30, 0xFF40 + 0xDC = 0x1001C, so padding runs. For
        ' passo 0x1000, 0x10EC fits and passo comes back unchanged.
        If ((passo + &H10) And &HFFFF) + &HDC > &HFFFF Then
            ' Parses as (passo + &H10) And &HFFFF, since + binds tighter than And. One 0xFF is
            ' written per offset from there through 0xFFFF inclusive, 0xC0 bytes for passo 0xFF30;
            ' the count comes from passo, not from the stream's position.
            For i = (passo + &H10 And &HFFFF) To &HFFFF

                v_header_A.WriteByte(&HFF)

            Next
            ' Increments the shared indice_h1, stores it in element 3 of h1 and sets element 0 to
            ' &HF0 before writing all of h1, so each padding step writes h1 with the next counter
            ' value.
            indice_h1 += 1
            h1(3) = indice_h1
            h1(0) = &HF0

            v_header_A.Write(h1, 0, h1.Length)
            ' Returns the stream position after h1 in place of passo.
            i = v_header_A.Position

        End If

        Return i
    End Function

    ''' <summary>
    ''' Appends one SAT record to v_header_A and returns the position after it. The id word has
    ''' sat_id from bit 20 and zero low bits, and the length byte is 26 + name_len: the length byte
    ''' itself, 24 fixed bytes and the name-length byte, so name_len 10 gives 36. Fields are
    ''' combined by addition, so each must fit its bit width or it carries into the next field.
    ''' </summary>
    Public Function ScriviSAT(ByRef posizione As Integer, ByVal riga As ALi3612_SAT_node) As Integer

        Dim v_res1 As UInt32 = 0
        Dim v_res2 As UInt16 = 0
        Dim v_res3 As Byte = 0

        '------------------------------------------------------------------------------------
        v_res1 = 0
        v_res1 += 0  'fisso
        v_res1 += (riga.sat_id << 20)  'fisso

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)
        v_header_A.WriteByte(26 + riga.name_len)  'fisso

        v_header_A.Write(BitConverter.GetBytes(riga.sat_orbit), 0, 2)

        ' Bit 0 is selected_flag, bits 1 and 2 are the tuner flags, and reserve_1 starts at bit 3.
        v_res2 = riga.selected_flag
        v_res2 += riga.tuner1_valid << 1
        v_res2 += riga.tuner2_valid << 2
        v_res2 += riga.reserve_1 << 3

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)
        '-----------
        v_res3 = riga.lnb_power
        v_res3 += riga.lnb_type << 1

        v_header_A.WriteByte(v_res3)
        '------------
        v_res3 = riga.pol
        ' Bits 0–1 are pol, bit 2 k22, bit 3 v12, bits 4–5 toneburst and bits 6–7 reserve_2.
        v_res3 += riga.k22 << 2
        v_res3 += riga.v12 << 3
        v_res3 += riga.toneburst << 4
        v_res3 += riga.reserve_2 << 6

        v_header_A.WriteByte(v_res3)
        '----------------------------
        v_header_A.Write(BitConverter.GetBytes(riga.lnb_low), 0, 2)
        v_header_A.Write(BitConverter.GetBytes(riga.lnb_high), 0, 2)
        '-----------------------------
        v_res3 = riga.DiSEqC_type
        ' Type goes in the low nibble and port in the high nibble, so each must be 0–15.
        v_res3 += riga.DiSEqC_port << 4

        v_header_A.WriteByte(v_res3)
        '------------------------------
        v_res3 = riga.DiSEqC11_type
        v_res3 += riga.DiSEqC11_port << 4

        v_header_A.WriteByte(v_res3)
        '-----------------------------
        v_res2 = riga.positioner_type
        ' Bits 0–2 are positioner_type, bits 3–10 position, and reserve_3 starts at bit 11.
        v_res2 += riga.position << 3
        v_res2 += riga.reserve_3 << 11

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        '-------------------------------------
        v_res3 = riga.lnb_power_2
        v_res3 += riga.lnb_type_2 << 1

        v_header_A.WriteByte(v_res3)
        '----------------------------------------
        v_res3 = riga.pol_2
        v_res3 += riga.k22_2 << 2
        v_res3 += riga.v12_2 << 3
        v_res3 += riga.toneburst_2 << 4
        v_res3 += riga.reserve_1_2 << 6

        v_header_A.WriteByte(v_res3)
        '----------------------------
        v_header_A.Write(BitConverter.GetBytes(riga.lnb_low_2), 0, 2)
        v_header_A.Write(BitConverter.GetBytes(riga.lnb_high_2), 0, 2)

        '-----------------------------------------
        v_res3 = riga.DiSEqC_type_2
        v_res3 += riga.DiSEqC_port_2 << 4

        v_header_A.WriteByte(v_res3)

        v_res3 = riga.DiSEqC11_type_2
        v_res3 += riga.DiSEqC11_port_2 << 4

        v_header_A.WriteByte(v_res3)
        '-----------------------------------------
        v_res2 = riga.positioner_type_2
        v_res2 += riga.position_2 << 3
        v_res2 += riga.reserve_2_2 << 11

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        '------------------
        v_header_A.WriteByte(riga.name_len)
        ' name_len counts bytes of the swapped UTF-16 name, two per character. Write takes exactly
        ' that many, so name_len must not exceed the encoded length.
        v_header_A.Write(WriteUnicode(riga.sat_name), 0, riga.name_len)

        ScriviSAT = v_header_A.Position

    End Function

    ''' <summary>
    ''' Appends a TP record and returns the position after it. It writes an id word with tp_id from
    ''' bit 10 and sat_id from bit 20, then the length byte 21 (itself plus the 20-byte payload),
    ''' then the payload in exactly the order and bit layout Carica_buff_tp reads.
    ''' </summary>
    Public Function ScriviTP(ByRef posizione As Integer, ByVal riga As ALi3612_TP_node) As Integer
        Dim v_res1 As UInt32 = 0
        Dim v_res2 As UInt16 = 0

        '------------------------------------------------------------------------------------
        v_res1 = 0
        ' The low 10 bits stay zero, and tp_id must fit in 10 bits (0–1023) or it carries into
        ' sat_id.
        v_res1 += riga.tp_id << 10
        v_res1 += riga.sat_id << 20

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)
        v_header_A.WriteByte(21)

        v_header_A.Write(BitConverter.GetBytes(riga.frq), 0, 4)
        v_header_A.Write(BitConverter.GetBytes(riga.sym), 0, 2)

        ' Rebuilds the word Carica_buff_tp splits: pol 1, FEC_inner 2 and ft_type 1 give 0x0409
        ' again.
        v_res2 = riga.pol
        v_res2 += riga.FEC_inner << 2
        v_res2 += riga.universal_22k_option << 6
        v_res2 += riga.Big5_indicator << 7
        v_res2 += riga.inverse << 8
        v_res2 += riga.band_type << 9
        v_res2 += riga.ft_type << 10
        v_res2 += riga.tp_t2_s2 << 12
        v_res2 += riga.selected_flag << 13
        v_res2 += riga.reserved1 << 14


        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        v_res1 = riga.guard_interval
        v_res1 += riga.FFT << 8
        v_res1 += riga.modulation << 16
        v_res1 += riga.bandwidth << 24


        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        v_res2 = riga.sdt_ver
        v_res2 += riga.pat_ver << 5
        v_res2 += riga.nit_ver << 10
        v_res2 += riga.reserved3 << 15

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        v_res2 = riga.preset_flag
        v_res2 += riga.usage_status << 2
        v_res2 += riga.nit_pid << 3

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        v_res1 = riga.t_s_id
        v_res1 += riga.network_id << 16

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        ScriviTP = v_header_A.Position

    End Function


    ''' <summary>
    ''' Appends a PROG record and returns the position after it. It writes the id word (prog_id bits
    ''' 0–9, tp_id 10–19, sat_id from 20), a length byte, then the payload in the layout
    ''' Carica_buff_PROG reads.
    ''' </summary>
    Public Function ScriviPROG(ByRef posizione As Integer, ByVal riga As ALi3612_PROG_node) As Integer

        Dim v_res1 As UInt32 = 0
        Dim v_res2 As UInt16 = 0
        Dim v_res3 As Integer = 0

        v_res1 = riga.prog_id
        v_res1 += riga.tp_id << 10
        v_res1 += riga.sat_id << 20

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        ' 29 counts the length byte, 24 fixed payload bytes and four count or length bytes; each
        ' sconosciuto entry adds 2 and each audio entry 4 (PID word plus language word). Names are
        ' capped at 32 as they are when written below, so 1 sconosciuto, 2 audio, a 20-byte name
        ' and no provider give 29+2+8+20 = 59.
        v_res3 = 29 + (riga.sconosciuto_count * 2) + (riga.audio_count * 4)

        If riga.name_len <= 32 Then
            v_res3 += riga.name_len
        Else
            v_res3 += 32
        End If

        If riga.provider_name_len <= 32 Then
            v_res3 += riga.provider_name_len
        Else
            v_res3 += 32
        End If

        v_header_A.WriteByte(v_res3) 'fisso

        v_res1 = riga.level
        v_res1 += riga.preset_flag << 2
        v_res1 += riga.av_flag << 4
        v_res1 += riga.ca_mode << 5
        v_res1 += riga.video_pid << 6
        v_res1 += riga.pcr_pid << 19

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        v_res1 = riga.prog_number
        v_res1 += riga.pmt_pid << 16
        v_res1 += riga.tuner1_valid << 29
        v_res1 += riga.tuner2_valid << 30
        v_res1 += riga.h264_flag << 31

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)
        v_header_A.Write(BitConverter.GetBytes(riga.fav_grp), 0, 4)

        v_res1 = riga.pmt_version
        v_res1 += riga.service_type << 5
        v_res1 += riga.audio_channel << 13
        v_res1 += riga.audio_select << 15
        v_res1 += riga.user_modified_flag << 16
        v_res1 += riga.lock_flag << 17
        v_res1 += riga.skip_flag << 18
        v_res1 += riga.audio_volume << 19
        v_res1 += riga.mpeg4_flag << 24
        v_res1 += riga.nvod_srch_flag << 25
        v_res1 += riga.signal_type << 26
        v_res1 += riga.hd_flag << 29
        v_res1 += riga.mheg5_exist << 30
        v_res1 += riga.LCN_true << 31

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        v_header_A.Write(BitConverter.GetBytes(riga.LCN), 0, 2)

        v_res2 = riga.fscan_flg
        v_res2 += riga.reserved << 1
        v_res2 += riga.country << 15

        v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        v_res1 = riga.provider_lock
        v_res1 += riga.subtitle_pid << 1
        v_res1 += riga.teletext_pid << 14
        v_res1 += riga.cur_audio << 27

        v_header_A.Write(BitConverter.GetBytes(v_res1), 0, 4)

        v_header_A.WriteByte(riga.sconosciuto_count)
        ' The reader leaves a trailing ';', so Split yields count+1 items, and only the first
        ' sconosciuto_count are used. Each must convert to UInt16.
        Dim v_sconosciuti As String() = Split(riga.sconosciuto, ";")
        For i = 0 To riga.sconosciuto_count - 1

            v_header_A.Write(BitConverter.GetBytes(CType(v_sconosciuti(i), System.UInt16)), 0, 2)

        Next
        v_header_A.WriteByte(riga.audio_count)
        ' An empty list becomes a single 0 entry, so the splits below have an element at index 0
        ' when audio_count is 1.
        If riga.audio_type = "" Then riga.audio_type = "0;"
        If riga.audio_lang = "" Then riga.audio_lang = "0;"
        If riga.audio_pid = "" Then riga.audio_pid = "0;"

        ' A -1 PID is written as 0. The reader's ' ; ' separators also split on ';', leaving
        ' spaces around the numbers.
        Dim v_pid As String() = Split(Replace(riga.audio_pid, "-1", "0"), ";")
        Dim v_type As String() = Split(riga.audio_type, ";")

        For i = 0 To riga.audio_count - 1

            ' The PID fills the low 13 bits and the type the top 3 bits, mirroring the reader: pid
            ' 257 with type 1 gives 0x2101.
            v_res2 = CType(v_pid(i), UInt16)
            v_res2 += CLng(v_type(i)) << 13

            v_header_A.Write(BitConverter.GetBytes(v_res2), 0, 2)

        Next

        ' Language words go out as a separate array after all the PID words, in the order the
        ' reader expects.
        Dim v_lang As String() = Split(riga.audio_lang, ";")
        For i = 0 To riga.audio_count - 1

            v_header_A.Write(BitConverter.GetBytes(CType(v_lang(i), System.UInt16)), 0, 2)

        Next

        ' Names over 32 bytes are cut to their first 32 encoded bytes (16 UTF-16 units), and the
        ' length byte carries the capped value.
        If riga.name_len > 32 Then

            v_header_A.WriteByte(32)
            v_header_A.Write(WriteUnicode(riga.service_name), 0, 32)

        Else
            v_header_A.WriteByte(riga.name_len)
            v_header_A.Write(WriteUnicode(riga.service_name), 0, riga.name_len)

        End If

        ' A zero length writes only the length byte and never calls WriteUnicode. The reader then
        ' finds exactly one byte left after the service name.
        If riga.provider_name_len <> 0 Then
            If riga.provider_name_len > 32 Then

                v_header_A.WriteByte(32)
                v_header_A.Write(WriteUnicode(riga.service_provider_name), 0, 32)

            Else
                v_header_A.WriteByte(riga.provider_name_len)
                v_header_A.Write(WriteUnicode(riga.service_provider_name), 0, riga.provider_name_len)

            End If
        Else
            v_header_A.WriteByte(0)
        End If

        ScriviPROG = v_header_A.Position

    End Function


End Module
