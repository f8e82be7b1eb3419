' Builds channel-list text files in a target folder from the in-memory tables w_tb_E2_preferiti
' and w_tb_E2_Service, passing each finished text to WriteFile. WriteBouquets first writes the TV
' and radio index files, then walks the same favourite rows again to write one numbered
' userbouquet file per bouquet, so the number a bouquet gets in the index must match the file
' written later. WriteBlacklist emits one service reference per locked service, and WriteWhitelist
' writes the whitelist with empty content. Service references are colon-separated, with numeric
' fields in uppercase hexadecimal.
Imports ESettings_.Utilita
Imports System.IO
Imports System.Text
Partial Module Modulo_Enigma2

#Region "Write Enigma 2"
    Sub WriteBouquets(ByVal strFolder As String)
        ' The index numbers entries from 01, so the counter starts at 1 here; the per-bouquet
        ' passes start at 0 and increment on each bouquet's first row, which lands on the same
        ' numbers.
        Dim intBouquetCount As Integer = 1
        ' Numbers marker lines across all TV bouquets and is never reset between bouquets, so each
        ' marker gets its own hex id within the TV set.
        Dim intPrgProg As Integer = 0
        Dim sb As StringBuilder = New StringBuilder
        sb.Append("#NAME Bouquets (TV)" & vbLf)
        ' One index line per distinct (name, type, id) combination, and D2 pads the counter, so
        ' the third bouquet points at userbouquet.esp03.tv. This order must match the order in
        ' which the later pass meets bouquet IDs.
        For Each dr In (From tb1 In w_tb_E2_preferiti Where tb1.TypeBouquet = 0).Select(Function(tb1) New With {Key .BouquetName = tb1.BouquetName, Key .TypeBouquet = tb1.TypeBouquet, Key .IDBouquet = tb1.IDBouquet}).Distinct
            sb.Append("#SERVICE 1:7:1:0:0:0:0:0:0:0:userbouquet.")
            sb.Append("esp" & intBouquetCount.ToString("D2"))
            sb.Append(".tv" & vbLf)
            intBouquetCount += 1
        Next
        WriteFile(Path.Combine(strFolder, "bouquets.tv"), sb.ToString)

        intBouquetCount = 1
        sb = New StringBuilder
        sb.Append("#NAME Bouquets (Radio)" & vbLf)
        For Each dr In (From tb1 In w_tb_E2_preferiti Where tb1.TypeBouquet = 1).Select(Function(tb1) New With {Key .BouquetName = tb1.BouquetName, Key .TypeBouquet = tb1.TypeBouquet, Key .IDBouquet = tb1.IDBouquet}).Distinct
            sb.Append("#SERVICE: 1:7:2:0:0:0:0:0:0:0:userbouquet.")
            sb.Append("esp" & intBouquetCount.ToString("D2"))
            sb.Append(".radio" & vbLf)
            intBouquetCount += 1
        Next
        WriteFile(Path.Combine(strFolder, "bouquets.radio"), sb.ToString)

        intBouquetCount = 0
        Dim strFileNameBouquet As String = ""
        ' 999999 means no bouquet is open yet. On the first row it suppresses the flush and forces
        ' a new header. Rows of one bouquet must be contiguous, because any change of IDBouquet
        ' between consecutive rows closes the current file.
        Dim intIDBouquet As Integer = 999999
        For Each drPref As E2_Preferiti In (From tb1 In w_tb_E2_preferiti Where tb1.TypeBouquet = 0)
            ' A change of bouquet writes the previous one under its own number before
            ' intBouquetCount advances for the new one.
            If (drPref.IDBouquet <> intIDBouquet) And (intIDBouquet <> 999999) Then
                strFileNameBouquet = "userbouquet.esp" & intBouquetCount.ToString("D2") & ".tv"
                WriteFile(Path.Combine(strFolder, strFileNameBouquet), sb.ToString)
            End If
            ' The row that opens a bouquet supplies only the #NAME header; its own service fields
            ' are not written.
            If drPref.IDBouquet <> intIDBouquet Then
                sb = New StringBuilder
                sb.Append("#NAME ")
                sb.Append(drPref.BouquetName)
                sb.Append(vbLf)
                intIDBouquet = drPref.IDBouquet
                intBouquetCount += 1
            Else
                ' FavoriteType -1 produces a marker line (type 64) with a running hex number, so
                ' the tenth marker becomes 1:64:A:..., followed by its description.
                If drPref.FavoriteType = -1 Then
                    intPrgProg += 1
                    sb.Append("#SERVICE 1:64:" & intPrgProg.ToString("X") & ":0:0:0:0:0:0:0:" & vbLf)
                    sb.Append("#DESCRIPTION ")
                    sb.Append(drPref.Description)
                    sb.Append(vbLf)
                Else
                    If drPref.FavoriteType = 4097 Then
                        sb.Append("#SERVICE 4097:0:" & drPref.ServiceType.ToString("X") & ":0:0:0:0:0:0:0:" & Replace(drPref.url, ":", "%3a") & ":" & drPref.Description & vbLf)
                        sb.Append("#DESCRIPTION ")
                        sb.Append(drPref.Description)
                        sb.Append(vbLf)
                    Else
                        sb.Append("#SERVICE ")
                        sb.Append("1")
                        sb.Append(":")
                        sb.Append("0")
                        sb.Append(":")
                        ' Service type, SID, TID and NID are written in uppercase hex, for example
                        ' SID 1234 becomes 4D2.
                        sb.Append(drPref.ServiceType.ToString("X"))
                        sb.Append(":")
                        sb.Append(drPref.SID.ToString("X"))
                        sb.Append(":")
                        sb.Append(drPref.TID.ToString("X"))
                        sb.Append(":")
                        sb.Append(drPref.NID.ToString("X"))
                        sb.Append(":")
                        Dim strtemp As String = drPref.NameSpaces
                        ' Leading zeros are stripped from the namespace text, so 00C00000 becomes
                        ' C00000. The next line turns an all-zero value into 0 instead of an empty
                        ' field.
                        While strtemp.StartsWith("0")
                            strtemp = strtemp.Remove(0, 1)
                        End While
                        If strtemp = "" Then strtemp = "0"
                        sb.Append(strtemp)
                        sb.Append(":")
                        sb.Append("0")
                        sb.Append(":")
                        sb.Append("0")
                        sb.Append(":")
                        sb.Append("0")
                        sb.Append(":")
                        sb.Append(vbLf)
                    End If
                End If
            End If
        Next
        ' No later change of bouquet flushes the last one, so it is written after the loop.
        strFileNameBouquet = "userbouquet.esp" & intBouquetCount.ToString("D2") & ".tv"
        WriteFile(Path.Combine(strFolder, strFileNameBouquet), sb.ToString)

        intBouquetCount = 0
        strFileNameBouquet = ""
        intIDBouquet = 999999
        ' Same grouping and flushing as the TV pass, but with .radio file names. Here -1 rows add
        ' only a description line, and there is no stream branch.
        For Each drPref As E2_Preferiti In (From tb1 In w_tb_E2_preferiti Where tb1.TypeBouquet = 1)
            If (drPref.IDBouquet <> intIDBouquet) And (intIDBouquet <> 999999) Then
                strFileNameBouquet = "userbouquet.esp" & intBouquetCount.ToString("D2") & ".radio"
                WriteFile(Path.Combine(strFolder, strFileNameBouquet), sb.ToString)
            End If
            If drPref.IDBouquet <> intIDBouquet Then
                sb = New StringBuilder
                sb.Append("#NAME ")
                sb.Append(drPref.BouquetName)
                sb.Append(vbLf)
                intIDBouquet = drPref.IDBouquet
                intBouquetCount += 1
            Else
                If drPref.FavoriteType = -1 Then
                    sb.Append("#DESCRIPTION ")
                    sb.Append(drPref.Description)
                    sb.Append(vbLf)
                Else
                    sb.Append("#SERVICE ")
                    sb.Append("1")
                    sb.Append(":")
                    sb.Append("0")
                    sb.Append(":")
                    sb.Append(drPref.ServiceType.ToString("X"))
                    sb.Append(":")
                    sb.Append(drPref.SID.ToString("X"))
                    sb.Append(":")
                    sb.Append(drPref.TID.ToString("X"))
                    sb.Append(":")
                    sb.Append(drPref.NID.ToString("X"))
                    sb.Append(":")
                    Dim strtemp As String = drPref.NameSpaces
                    While strtemp.StartsWith("0")
                        strtemp = strtemp.Remove(0, 1)
                    End While
                    If strtemp = "" Then strtemp = "0"
                    sb.Append(strtemp)
                    sb.Append(":")
                    sb.Append("0")
                    sb.Append(":")
                    sb.Append("0")
                    sb.Append(":")
                    sb.Append("0")
                    sb.Append(":")
                    sb.Append(vbLf)
                End If
            End If
        Next
        ' The last radio bouquet is flushed here for the same reason as the TV one.
        strFileNameBouquet = "userbouquet.esp" & intBouquetCount.ToString("D2") & ".radio"
        WriteFile(Path.Combine(strFolder, strFileNameBouquet), sb.ToString)
    End Sub

    Sub WriteBlacklist(ByVal strFolder As String)
        Dim sb As StringBuilder = New StringBuilder
        ' Locked services whose type is not 2 are emitted first and type 2 services in the second
        ' loop, so blacklist lines are grouped by that split. The lock check inside repeats the
        ' query filter.
        For Each ListaBL In From tb1 In w_tb_E2_Service Where (Not tb1.Servicetype = 2) And (tb1.lock)

            If ListaBL.lock = True Then
                sb.Append("1")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append(ListaBL.Servicetype.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.SID.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.TID.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.NID.ToString("X"))
                sb.Append(":")
                ' Leading zeros are stripped with no fallback here, so an all-zero namespace
                ' yields an empty field between its colons.
                Dim strtemp As String = ListaBL.NameSpaces
                While strtemp.StartsWith("0")
                    strtemp = strtemp.Remove(0, 1)
                End While
                sb.Append(strtemp)
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append(vbLf)
            End If
        Next
        For Each ListaBL In From tb1 In w_tb_E2_Service Where (tb1.Servicetype = 2) And (tb1.lock)
            If ListaBL.lock = True Then
                sb.Append("1")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append(ListaBL.Servicetype.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.SID.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.TID.ToString("X"))
                sb.Append(":")
                sb.Append(ListaBL.NID.ToString("X"))
                sb.Append(":")
                Dim strtemp As String = ListaBL.NameSpaces
                While strtemp.StartsWith("0")
                    strtemp = strtemp.Remove(0, 1)
                End While
                sb.Append(strtemp)
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append("0")
                sb.Append(":")
                sb.Append(vbLf)
            End If
        Next
        ' The file is written even when no service is locked, which gives an empty blacklist.
        WriteFile(Path.Combine(strFolder, "blacklist"), sb.ToString)
    End Sub

    Sub WriteWhitelist(ByVal strFolder As String)
        WriteFile(Path.Combine(strFolder, "whitelist"), String.Empty)
    End Sub

#End Region
End Module
