' Reads and writes a receiver flash image's channel database: satellites, transponders, channels,
' a region block and 32 favourite-group names. readALi runs leggiPosBloccoUSERDB and then reads
' the offsets left in the module fields. It walks the user-database index, sends each entry to
' buffer_SAT, buffer_TP or buffer_Ch by its packed id, then loads the region block and the group
' names. WriteFileABS rebuilds a full image from the w_ lists around the head and length of a
' backup image. Both methods share module state: the offsets, the h1 header it edits in place,
' v_header_A and deltaALI.
Imports ESettings_.Modulo_Generico
Imports ESettings_.frmMessageBox
Imports AxAXVLC
Imports ESettings_.MODULO_FILES
Imports ESettings_.Form_Language
Imports System.Reflection
Imports System.IO

Partial Module Modulo_ALi3612

    Public tb_ALi3612_sat As New List(Of ALi3612_SAT_node)
    Public tb_ALi3612_Tp As New List(Of ALi3612_TP_node)
    Public tb_ALi3612_Ch As New List(Of ALi3612_PROG_node)
    Public tb_ALi3612_Grup As New List(Of ALi3612_GRUPPO_node)
    Public tb_ALi3612_Fav As New List(Of ALi3612_PREF_channel)

    ''' <summary>
    ''' Working tables: readALi clears them before loading and WriteFileABS serializes them, so a
    ''' write reflects whatever they hold at that moment.
    ''' </summary>
    Public w_tb_ALi3612_Sat As New List(Of ALi3612_SAT_node)
    Public w_tb_ALi3612_Tp As New List(Of ALi3612_TP_node)
    Public w_tb_ALi3612_Ch As New List(Of ALi3612_PROG_node)
    Public w_tb_ALi3612_Grup As New List(Of ALi3612_GRUPPO_node)
    Public w_tb_ALi3612_Fav As New List(Of ALi3612_PREF_channel)

    Public binaryreaderORIG As BinaryReader

    ''' <summary>
    ''' Per-kind entry counts, reset to zero at the start of readALi and incremented once per index
    ''' entry successfully handed to its buffer_ routine.
    ''' </summary>
    Public tot_sat As Integer = 0
    Public tot_tp As Integer = 0
    Public tot_ch As Integer = 0
    Public tot_fav As Integer = 0

    ''' <summary>
    ''' Base address of the user-database block; readALi passes it to every buffer_ routine together
    ''' with the 24-bit pointer read from the index.
    ''' </summary>
    Public Blocco_START_userdb As Integer = &H740000
    Public Blocco_START_defaultdb As Integer = &H740000

    Public wOFFSET As Integer = 0
    ''' <summary>
    ''' -1 marks a block that was not located; readALi only reads the favourite and region blocks
    ''' when these are above zero.
    ''' </summary>
    Public wOFFSET_pref As Integer = -1
    Public wOFFSET_UD01 As Integer = -1
    Public wOFFSET_defaultdb As Integer = -1
    Public wOFFSET_userdb As UInteger = 0
    Public END_File As UInteger = 0
    Public indice_h1 As Integer = 0
    Public maxBloccoSAT As Integer = 66
    Public maxBloccoTP As Integer = 26
    Public maxBloccoPROG As Integer = 200
    Public nextpoint_tp As Integer = 0
    Public nextpoint_sat As Integer = 0
    Public nextpoint_ch As Integer = 0
    Public pos_curr As Integer = 0

    Public nomefile As String

    Public wbuffsearchpos As Byte() = {&HF, &HF0, &HF, &HF0}
    Public wbuffsearchpref As Byte() = {&H21, &H43, &H65, &H87, &HFF, &HFF, &HFF, &HFF}

    ''' <summary>
    ''' Shared 16-byte block header that WriteFileABS edits in place (byte 0 and byte 3) before each
    ''' of its two writes, so its content depends on the last call.
    ''' </summary>
    Public h1 As Byte() = {&HFC, &HC0, &HFF, &H1, 0, 0, 0, 0, 0, 0, 0, &HA5, &HFF, &HFF, &HFF, &HFF}
    Public h2 As Byte() = {&HF, &HF0, &HF, &HF0}

    Public TappoHeader As Byte() = {&H78, &H56, &H34, &H12}
    Public TappoPrefer As Byte() = {&H1, &H44, &H43, &H53, &HAE, &H29, &H1, &H97, &H21, &H43, &H65, &H87}

    Public UD01byte_A As Byte() = {&H5D, &H0, &H0, &H1, &H0, &H80, &H96, &H0, &H0, &H0, &H0, &H0}
    Public UD01byte_B As Byte() = {&H5D, &H0, &H0, &H0, &H1, &H80, &H96, &H0, &H0, &H0, &H0, &H0}

    Public UD01_header As Byte() = {&H55, &H44, &H30, &H31}

    ''' <summary>
    ''' Recreated at the start of every WriteFileABS; whatever it holds once the index is written is
    ''' copied right after the second h1 header.
    ''' </summary>
    Public v_header_A As MemoryStream = New MemoryStream


    Function readALi(ByVal wFileName As String, tipoAli As Integer) As Boolean
        Dim wOffset As Long = 0
        Dim wcodice_ch As Integer
        Dim wblocco_sat As Integer
        Dim wsat, wtp, wch As Integer

        w_tb_ALi3612_Sat.Clear()
        w_tb_ALi3612_Tp.Clear()
        w_tb_ALi3612_Ch.Clear()
        w_tb_ALi3612_Fav.Clear()
        w_tb_ALi3612_Grup.Clear()

        ' The file stays open until one of the exit paths closes the reader.
        Dim binaryreader As New BinaryReader(File.Open(wFileName, FileMode.Open))

        tot_ch = 0
        tot_sat = 0
        tot_tp = 0
        tot_fav = 0

        If leggiPosBloccoUSERDB(binaryreader, tipoAli) = False Then
            Dim fMsg As New frmMessageBox("Display", messageIcon.Critical, Replace(msg028, "XXX", wtb_TipoSistema(tipoAli).Descrizione))
            fMsg.ShowDialog()
            binaryreader.BaseStream.Flush()
            binaryreader.Close()
            binaryreader.Dispose()
            Return False
        End If
        wOffset = wOFFSET_userdb
        If wOffset < 1 Then
            Dim fMsg As New frmMessageBox("Display", messageIcon.Errore, msg046)
            fMsg.ShowDialog()
            fMsg.Dispose()
            Return False
        End If
        binaryreader.BaseStream.Position = wOffset
        ' Entry count of the index, read as a signed 16-bit value; zero or negative skips the loop
        ' entirely.
        wblocco_sat = CInt(binaryreader.ReadInt16)

        For wA As Integer = 1 To wblocco_sat

            ' Each entry packs three ids into 32 bits: channel in bits 0-9, transponder in bits
            ' 10-19, satellite in bits 20-31. For example, &H00300C05 gives wch 5, wtp 3, wsat 3.
            Dim num_prog As UInteger = CUInt(binaryreader.ReadUInt32)
            wch = num_prog And &H3FF
            wtp = (num_prog And &HFFC00) >> 10
            wsat = (num_prog And &HFFF00000) >> 20

            ' 24-bit little-endian pointer: bytes 10 00 01 give &H010010, the value WriteFileABS
            ' writes for its first record.
            Dim codice_ch As Byte() = binaryreader.ReadBytes(3)
            wcodice_ch = codice_ch(2)
            wcodice_ch = wcodice_ch * 256 + codice_ch(1)
            wcodice_ch = wcodice_ch * 256 + codice_ch(0)

            ' An all-zero id is an empty slot and is skipped without being counted.
            If (wch = 0 And wtp = 0 And wsat = 0) Then
                Continue For
            End If
            ' The three tests are exclusive: no channel and no transponder means a satellite, a
            ' transponder without a channel means a transponder, and any channel id means a
            ' channel.
            If wch = 0 And wtp = 0 Then
                If buffer_SAT(binaryreader, wcodice_ch, Blocco_START_userdb) = False Then
                    Dim fMsg As New frmMessageBox("Display", messageIcon.Critical, Replace(msg030, "XXX", wtb_TipoSistema(tipoAli).Descrizione))
                    fMsg.ShowDialog()
                    binaryreader.BaseStream.Flush()
                    binaryreader.Close()
                    binaryreader.Dispose()
                    Return False
                End If
                tot_sat += 1
            End If

            If wch = 0 And wtp <> 0 Then
                If buffer_TP(binaryreader, wcodice_ch, Blocco_START_userdb) = False Then
                    Dim fMsg As New frmMessageBox("Display", messageIcon.Critical, Replace(msg030, "XXX", wtb_TipoSistema(tipoAli).Descrizione))
                    fMsg.ShowDialog()
                    binaryreader.BaseStream.Flush()
                    binaryreader.Close()
                    binaryreader.Dispose()
                    Return False
                End If
                tot_tp += 1
            End If

            If wch <> 0 Then
                If buffer_Ch(binaryreader, wcodice_ch, Blocco_START_userdb) = False Then
                    Dim fMsg As New frmMessageBox("Display", messageIcon.Critical, Replace(msg030, "XXX", wtb_TipoSistema(tipoAli).Descrizione))
                    fMsg.ShowDialog()
                    binaryreader.BaseStream.Flush()
                    binaryreader.Close()
                    binaryreader.Dispose()
                    Return False
                End If
                tot_ch += 1
            End If

        Next

        'CARICA il buffer che contiene le regioni...
        If wOFFSET_UD01 > 0 Then
            ' Skips the 4-byte block header plus the two bytes WriteFileABS writes after it,
            ' landing on a big-endian length that counts its own two bytes.
            binaryreader.BaseStream.Position = wOFFSET_UD01 + 6
            Dim wnlen As Integer = binaryreader.ReadByte * 256 + binaryreader.ReadByte
            Dim binaryreaderPREF As BinaryReader
            Do
                ' Each chunk replaces the previous reader, so buffer_UD01 receives only the chunk
                ' read last; a length of &HFFFF or 0 ends the chain.
                binaryreaderPREF = New BinaryReader(New MemoryStream(binaryreader.ReadBytes(wnlen - 2)))
                wnlen = binaryreader.ReadByte * 256 + binaryreader.ReadByte
            Loop Until wnlen = 65535 Or wnlen = 0
            buffer_UD01(binaryreaderPREF, 0)
        End If

        Try

            If wOFFSET_pref > 0 Then

                binaryreader.BaseStream.Position = wOFFSET_pref
                ' Runs exactly once; the loop variable is not used.
                For wJ As Integer = wOFFSET_pref To wOFFSET_pref
                    Dim wbytread As Byte()
                    ' Bytes before the group names differ by model and are discarded.
                    If tipoAli = FAvoriti388.FAV_5_ESO_HD Then wbytread = binaryreader.ReadBytes(402)
                    If tipoAli = FAvoriti388.FAV_7_ALI_3612 Then wbytread = binaryreader.ReadBytes(742)

                    For wz As Integer = 1 To 32
                        Dim wGruppo As New ALi3612_GRUPPO_node
                        wGruppo.gruppo_id = wz

                        ' 32 fixed 33-byte UTF-8 slots, NUL padding stripped, ids 1 to 32; 32 × 33
                        ' = 1056 bytes.
                        wGruppo.Descr_gruppo = Replace(System.Text.Encoding.UTF8.GetString(binaryreader.ReadBytes(33)), Chr(0), "")
                        w_tb_ALi3612_Grup.Add(wGruppo)

                    Next
                    If tipoAli = FAvoriti388.FAV_5_ESO_HD Then wbytread = binaryreader.ReadBytes(1678)
                    If tipoAli = FAvoriti388.FAV_7_ALI_3612 Then wbytread = binaryreader.ReadBytes(1674)

                Next

            End If
        Catch Ex As Exception
            ' A short read inside the favourite block ends up here.
            Dim fMsg As New frmMessageBox("Display", messageIcon.Critical, Replace(msg030, "XXX", wtb_TipoSistema(tipoAli).Descrizione))
            fMsg.ShowDialog()
            binaryreader.BaseStream.Flush()
            binaryreader.Close()
            binaryreader.Dispose()
            Return False
        End Try

        binaryreader.BaseStream.Flush()
        binaryreader.Close()
        binaryreader.Dispose()
        Return True

    End Function

    Function WriteFileABS(ByVal wPath As String, ByVal pathFileBackup As String, tipoAli As Integer) As Boolean
        Dim wOffset As Integer = 0
        Dim memstream As New MemoryStream

        Dim tipocarattere As New System.Text.UTF8Encoding

        v_header_A = New MemoryStream

        ' One index entry per satellite, transponder and channel; the count is written as 2
        ' little-endian bytes after the headers.
        Dim wNumchannel As UInt16 = CUShort(w_tb_ALi3612_Sat.Count + w_tb_ALi3612_Tp.Count + w_tb_ALi3612_Ch.Count)

        ' deltaALI moves every fixed offset below. ALi3516 layouts sit 0x800000 higher.
        If tipoAli = FAvoriti388.FAV_7_ALI_3612 Then deltaALI = &H800000
        If tipoAli = FAvoriti388.FAV_5_ESO_HD Then deltaALI = 0

        Dim binaryreaderORIG As New BinaryReader(File.Open(pathFileBackup, FileMode.Open))

        END_File = binaryreaderORIG.BaseStream.Length

        wOFFSET_userdb = &H740000 + deltaALI
        ' Everything below the user database is copied unchanged from the backup, which must be at
        ' least &H740000 + deltaALI bytes long.
        Dim tb_header1 As Byte() = binaryreaderORIG.ReadBytes(wOFFSET_userdb)
        memstream.Write(tb_header1, 0, tb_header1.Length)
        indice_h1 = 1
        ' Byte 0 = &HFC with index 1 marks the index header; the same array is rewritten with &HF0
        ' and index 2 for the record area.
        h1(0) = &HFC                'forza indice
        h1(3) = CByte(indice_h1)    'forza indice
        memstream.Write(h1, 0, h1.Length)
        memstream.Write(h2, 0, 4)
        memstream.Write(BitConverter.GetBytes(wNumchannel), 0, 2)

        wOffset = 0
        indice_h1 = 2
        For Each wSAT In w_tb_ALi3612_Sat
            Dim wblocco_sat As UInteger = &H0

            wblocco_sat += 0

            wblocco_sat += wSAT.sat_id << 20

            memstream.Write(BitConverter.GetBytes(wblocco_sat), 0, 4)
            ' Pointers are relative to &H740000: the index block is 64 KiB, and the second 16-byte
            ' h1 sits at &H750000, so wOffset 0 gives &H10010 and points at the first byte copied
            ' from v_header_A.
            memstream.Write(BitConverter.GetBytes(wOffset + &H10010), 0, 3)

            wOffset = ScriviSAT(wOffset, wSAT)

        Next

        For Each wTP In w_tb_ALi3612_Tp
            Dim wblocco_tp As UInteger = &H0
            ' Transponder key: tp_id in bits 10-19 and sat_id in bits 20-31, channel bits zero,
            ' matching the test readALi uses.
            wblocco_tp += (wTP.tp_id << 10)
            wblocco_tp += (wTP.sat_id << 20)

            memstream.Write(BitConverter.GetBytes(wblocco_tp), 0, 4)
            memstream.Write(BitConverter.GetBytes(wOffset + &H10010), 0, 3)

            wOffset = ScriviTP(wOffset, wTP)

        Next

        For Each wch In w_tb_ALi3612_Ch
            Dim wblocco_ch As UInteger = wch.prog_id
            wblocco_ch += wch.tp_id << 10
            wblocco_ch += wch.sat_id << 20
            memstream.Write(BitConverter.GetBytes(wblocco_ch), 0, 4)

            ' The channel offset may be changed here before its pointer is written, so the pointer
            ' must be taken after this call.
            wOffset = ControllaPassoHeader(wOffset)

            memstream.Write(BitConverter.GetBytes(wOffset + &H10010), 0, 3)

            wOffset = ScriviPROG(wOffset, wch)
        Next
        memstream.Write(TappoHeader, 0, TappoHeader.Length)

        Dim x As Long = memstream.Position
        ' Pads the index with &HFF up to &H750000 + deltaALI, where the record area starts.
        For W1 As Long = x To deltaALI + &H750000 - 1
            memstream.WriteByte(&HFF)
        Next

        indice_h1 = 2
        h1(3) = CByte(indice_h1)
        h1(0) = &HF0
        memstream.Write(h1, 0, h1.Length)

        v_header_A.WriteTo(memstream)

        Dim xx As Long = memstream.Position
        ' Records end at &H7D0000 + deltaALI; the region block starts there.
        For W1 As Long = xx To deltaALI + &H7D0000 - 1
            memstream.WriteByte(&HFF)
        Next

        'Scrittura UD01
        memstream.Write(UD01_header, 0, UD01_header.Length)
        ' These two bytes, plus the 4-byte header, are the six bytes readALi skips.
        memstream.WriteByte(4)
        memstream.WriteByte(0)

        'codice regioni
        Dim bytetb As Byte() = ScriviPREF()

        ' Length counts its own two bytes and is written high byte first. For 300 region bytes,
        ' wLen = 302 = &H012E, written as &H01 then &H2E.
        Dim wLen As Int16 = bytetb.Length + 2
        Dim wHLen, wLLen As UInt16
        wHLen = Int(wLen / 256)
        wLLen = wLen - Int(wLen / 256) * 256
        memstream.WriteByte(CByte(wHLen))
        memstream.WriteByte(CByte(wLLen))

        memstream.Write(bytetb, 0, bytetb.Length)
        ' &HFFFF ends readALi's chunk loop after this single chunk.
        memstream.WriteByte(&HFF)
        memstream.WriteByte(&HFF)

        Dim xxx As Long = memstream.Position
        For W1 As Long = xxx To deltaALI + &H7F0000 - 1
            memstream.WriteByte(&HFF)
        Next

        If tipoAli = FAvoriti388.FAV_5_ESO_HD Then
            ' Template favourite block for this model: 390 + 1056 + 1678 = 3124 bytes; its 1056
            ' bytes of group names are replaced by the working list.
            Dim binaryreaderPREF As New BinaryReader(File.Open(Application.StartupPath & "/pref_7f0000.abs", FileMode.Open))
            Dim binaryreaderPREF2 As New BinaryReader(New MemoryStream(binaryreaderPREF.ReadBytes(3124)))
            binaryreaderPREF.BaseStream.Flush()
            binaryreaderPREF.Close()


            memstream.Write(binaryreaderPREF2.ReadBytes(390), 0, 390)
            For Each wg In w_tb_ALi3612_Grup
                ' Each name is padded with NULs and cut to exactly 33 bytes; the template skip of
                ' 1056 bytes assumes the list holds 32 groups.
                memstream.Write(System.Text.Encoding.UTF8.GetBytes(wg.Descr_gruppo + StrDup(33, Chr(0))), 0, 33)
            Next

            tb_header1 = binaryreaderPREF2.ReadBytes(1056)
            tb_header1 = binaryreaderPREF2.ReadBytes(1678)
            memstream.Write(tb_header1, 0, tb_header1.Length)


        End If

        If tipoAli = FAvoriti388.FAV_7_ALI_3612 Then
            ' Same splice for the 3612 layout at &HFF0000, which is &H7F0000 + deltaALI: 742 +
            ' 1056 + 1674 = 3472 bytes.
            Dim binaryreaderPREF As New BinaryReader(File.Open(Application.StartupPath & "/pref_FF0000.abs", FileMode.Open))
            Dim binaryreaderPREF2 As New BinaryReader(New MemoryStream(binaryreaderPREF.ReadBytes(3472)))
            binaryreaderPREF.BaseStream.Flush()
            binaryreaderPREF.Close()

            memstream.Write(binaryreaderPREF2.ReadBytes(742), 0, 742)
            For Each wg In w_tb_ALi3612_Grup
                memstream.Write(System.Text.Encoding.UTF8.GetBytes(wg.Descr_gruppo + StrDup(33, Chr(0))), 0, 33)
            Next

            tb_header1 = binaryreaderPREF2.ReadBytes(1056)
            tb_header1 = binaryreaderPREF2.ReadBytes(1674)
            memstream.Write(tb_header1, 0, tb_header1.Length)


        End If

        Dim xa As Long = memstream.Position
        ' Pads to the backup's length so the output image matches its size.
        For W1 As Long = xa To END_File - 1
            memstream.WriteByte(&HFF)
        Next


        Dim fw As FileStream
        ' A new timestamped file name for each call; the backup is never overwritten.
        fw = File.OpenWrite(wPath & "eSettings+_" & wtb_TipoSistema(tipoAli).Descrizione & "_" & Format(Now, "yyyyMMddHHmmss") & ".abs")
        ' GetBuffer can be longer than the data written, so Position limits the write to the bytes
        ' actually produced.
        fw.Write(memstream.GetBuffer, 0, memstream.Position)
        fw.Flush()
        fw.Close()

        binaryreaderORIG.BaseStream.Flush()
        binaryreaderORIG.Close()
        binaryreaderORIG.Dispose()

        Return True

    End Function

End Module
