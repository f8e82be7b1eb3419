' Builds a packed favourites block for ALi3612 and translates semicolon-separated lists between
' table keys and descriptions. ScriviPREF packs each row of w_tb_ALi3612_Fav into a 32-bit word,
' in 32 fixed-size group blocks, and returns the buffer compressed with SevenZip. CercaDescrizione
' stands alone and looks up each list item in the given tabellaDati array.
Imports ESettings_.Modulo_Satelliti
Imports ESettings_.fmMain
Imports System.Data.SqlClient
Imports System.IO
Imports SevenZip
Imports System.Text

Partial Module Modulo_ALi3612

#Region "tabelle ALi3612"


#End Region

#Region "ALi3612"

    Public Function ScriviPREF() As Byte()

        Dim wtmpub As UInt32
        Dim wret1 As Integer
        Dim wslot As Integer
        Dim mWriter As New MemoryStream()

        ' Each group block is a 4-byte count, then 4 bytes per entry, then zero padding to 1204
        ' bytes; for 3 entries that is 4 + 12 + 1188. The unpadded total is 32 × 1204 = 38528
        ' bytes.
        For wslot = 1 To 32
            Dim qres3 = From item In w_tb_ALi3612_Fav Where item.id_gruppo = wslot
            wret1 = qres3.Count
            mWriter.Write(BitConverter.GetBytes(wret1), 0, 4)

            For Each riga_1 In qres3
                ' prog_id fills bits 0–9, tp_id starts at bit 10 and sat_id at bit 20. For prog 5,
                ' tp 2 and sat 1 the word is 5 + 2048 + 1048576 = 1050629.
                wtmpub = riga_1.prog_id
                wtmpub += (riga_1.tp_id << 10)
                wtmpub += (riga_1.sat_id << 20)

                mWriter.Write(BitConverter.GetBytes(wtmpub), 0, 4)

            Next

            ' Beyond 300 entries this range is empty, so the block grows past 1204 bytes.
            For wx = wret1 * 4 + 1 To 1200
                mWriter.WriteByte(0)
            Next

        Next


        ' The 7z.dll path and the 16 MiB dictionary are set before CompressBytes runs.
        SevenZipBase.SetLibraryPath(System.AppDomain.CurrentDomain.BaseDirectory & "\7z.dll")

        SevenZipCompressor.LzmaDictionarySize = 1024 * 1024 * 16

        Dim w_file_scompresso() As Byte

        ReDim w_file_scompresso(mWriter.Length)
        Return SevenZipCompressor.CompressBytes(mWriter.ToArray)


    End Function

  

    ''' <summary>
    ''' With verso 0, keys become descriptions; otherwise descriptions become keys. The last Split
    ''' element is skipped, so "3;7;" yields two items.
    ''' </summary>
    Public Function CercaDescrizione(ByVal dato As String, verso As Byte, ByVal wtb_blocco() As tabellaDati) As String
        Dim wrisultato As String = ""
        If verso = 0 Then
            If dato = "" Or dato = ";" Then
                dato = "0" & ";"
            End If
            Dim l_array = Split(dato, ";")
            Dim wdato_x As Integer = -1
            For wsx = 0 To l_array.Length - 2
                ' CInt throws on a non-numeric item.
                wdato_x = CInt(l_array(wsx))

                Dim ricerca_iniziale = (From item In wtb_blocco Where item.key = wdato_x).FirstOrDefault

                If ricerca_iniziale Is Nothing = True Then
                    wrisultato += ";"
                Else
                    wrisultato += ricerca_iniziale.Descrizione & ";"
                End If

            Next

        Else
            If dato = "" Or dato = ";" Then
                dato = "0" & ";"
            End If
            Dim l_array = Split(dato, ";")
            Dim wdato_x As String = ""
            For wsx = 0 To l_array.Length - 2
                wdato_x = l_array(wsx)

                Dim ricerca_iniziale = (From item In wtb_blocco Where item.Descrizione = wdato_x).FirstOrDefault

                If ricerca_iniziale Is Nothing = True Then
                    ' Values whose description is not found come out as 0.
                    wrisultato += "0;"
                Else
                    wrisultato += ricerca_iniziale.key & ";"
                End If


            Next

        End If

        Return wrisultato

    End Function



#End Region


End Module
