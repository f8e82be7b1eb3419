' Builds an eight-digit hexadecimal namespace with the longitude in the upper 16 bits, adding the
' frequency divided by 1000 into the lower bits when IsValid_ONID_TID rejects the network and
' transport IDs.
Partial Module Modulo_Enigma2

    Public Function CalculateNamespace(ByVal iLongitude As Integer, ByVal iFrequency As Integer, ByVal iONID As Integer, ByVal iTID As Integer) As String
        If iLongitude = 8888 Then Return "EEEE0000"
        ' Negative positions wrap upward, so -50 becomes 3550.
        If iLongitude < 0 Then iLongitude = 3600 + iLongitude
        Dim iNameSpace As Integer = iLongitude << 16
        If Not IsValid_ONID_TID(iLongitude, iONID, iTID) Then
            wCampoSingle = iFrequency
            ' Frequency 11747000 at longitude 130 adds 11747 (0x2DE3) to 0x00820000, giving
            ' "00822DE3".
            iNameSpace = CInt(iNameSpace + Math.Truncate(CDbl(wCampoSingle / 1000.0F)))
        End If
        Return iNameSpace.ToString("X8")
    End Function

    Private Function IsValid_ONID_TID(ByVal iLongitude As Integer, ByVal iONID As Integer, ByVal iTID As Integer) As Boolean
        ' Several IDs are rejected only for particular TIDs, some only at given longitudes; IDs 2,
        ' 94 and 70 are accepted only within a few units of one longitude.
        Select Case iONID
            Case 0, 4369
                Return False
            Case 318
                Return (iLongitude <> 130 OrElse iTID <> 1400)
            Case 1
                Return (iLongitude = 192)
            Case 177
                Return (iTID <> 176)
            Case 235
                Return (iTID <> 17185)
            Case 2
                Return (Math.Abs(iLongitude - 282) < 6 AndAlso iTID <> 2019)
            Case 8192
                Return (iTID <> 4096)
            Case 94
                Return (Math.Abs(iLongitude - 48) < 3 AndAlso iTID <> 1)
            Case 10100
                Return (iLongitude <> 360 OrElse iTID <> 10187)
            Case 42
                Return (iLongitude <> 420 OrElse (iTID <> 8 AndAlso iTID <> 5 AndAlso iTID <> 2 AndAlso iTID <> 55))
            Case 100
                Return ((iLongitude <> 685 AndAlso iLongitude <> 3560) OrElse iTID <> 1)
            Case 70
                Return (Math.Abs(iLongitude - 3592) < 3 AndAlso iTID <> 46)
            Case 32
                Return (iLongitude <> 3195 OrElse iTID <> 21)
            Case Else
                ' Unlisted IDs are accepted when below &HFF00.
                Return iONID < &HFF00
        End Select
    End Function

End Module
