' Lists channels with the picon each would have in a chosen source folder, then copies the found
' picons into a second chosen folder under new names built from position, frequency, polarization
' and service id. The folder fields are shared state: Button1 sets dirE2 and fills the list,
' Button3 sets dirSPARK, and Button2 reads the list back and copies.
Imports System.IO
Imports BrightIdeasSoftware
Public Class Form2

    Private dirE2 As String
    Private dirSPARK As String

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Image getter for the picon column: the resized Bitmap is a separate copy, so the picture
    ''' stays valid after the Using disposes the loaded file.
    ''' </summary>
    Private Function OlvPiconDelegate(rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        End If
        ' Late-bound access to the anonymous row's path, so an existing file is needed before
        ' loading.
        If Not File.Exists(rowObject.path) Then
            Return Nothing
        End If
        Using picon As Image = System.Drawing.Image.FromFile(rowObject.Path)
            Return New Bitmap(picon, New Size(73, 44))
        End Using
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The trailing separator lets paths be built by plain concatenation; the system's own, since
        ' the picons are also opened by the image library, which takes no backslash on Linux.
        dirE2 = CreateObject("Shell.Application").BrowseForFolder(0, "titolo della finestra", &H0, 0).Self.Path & Path.DirectorySeparatorChar

        ' Each row's path is dirE2 plus the picon reference with colons turned into underscores,
        ' plus ".png".
        Dim query = From tbapp In tb_ListaCanaliGenerali Select New With {.NomeCanale = tbapp.NomeCanale, .satPos = tbapp.satPos, .frequency = tbapp.frequency, .SID = tbapp.SID, .path = dirE2 & Replace(ReferencePicon(tbapp.typeCanale, tbapp.SID, tbapp.TID, tbapp.NID, tbapp.NameSpaces, tbapp.HD), ":", "_") & ".png", .polar = tbapp.Polarization}

        OlvListaCanaliPicon.RowHeight = 40
        Olvpicon.ImageGetter = AddressOf OlvPiconDelegate
        OlvListaCanaliPicon.SetObjects(query)
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        dirSPARK = CreateObject("Shell.Application").BrowseForFolder(0, "titolo della finestra", &H0, 0).Self.Path & Path.DirectorySeparatorChar

    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        For i As Integer = 0 To OlvListaCanaliPicon.Items.Count - 1

            ' Button2 reads cells by position: satPos 1, frequency 2, polarization 3, SID 4, path
            ' 5.
            Dim wSatPos As Integer = OlvListaCanaliPicon.Items(i).SubItems(1).Text
            ' Negative positions wrap by 3600, so -50 becomes 3550.
            wSatPos = If(wSatPos < 0, 3600 + wSatPos, wSatPos)

            Dim wFrequency As Integer = OlvListaCanaliPicon.Items(i).SubItems(2).Text

            Dim wPolar As String = If(OlvListaCanaliPicon.Items(i).SubItems(3).Text = "V", 1, 0)

            Dim wService As Integer = OlvListaCanaliPicon.Items(i).SubItems(4).Text

            Dim cpath As String = OlvListaCanaliPicon.Items(i).SubItems(5).Text

            If File.Exists(cpath) Then

                If wSatPos = 8888 Then
                    ' Frequency rounds to one decimal in thousands: 11766 gives 11.8, then 11800,
                    ' hex 2E18.
                    File.Copy(cpath, "" & dirSPARK & "0_0_0_0_" & Hex((Math.Round(wFrequency / 1000, 1, MidpointRounding.ToEven) * 1000)).ToString & "_-1_" & Hex(wService).ToString & ".png", True)
                Else
                    wCampoSingle = wFrequency
                    ' Frequency truncates to thousands: position 130, 11766, "V", SID 1000 give
                    ' 0_0_0_82_B_1_3E8.png.
                    File.Copy(cpath, "" & dirSPARK & "0_0_0_" & Hex(wSatPos).ToString & "_" & Hex(Math.Truncate(wCampoSingle / 1000)).ToString & "_" & wPolar & "_" & Hex(wService).ToString & ".png", True)
                End If

            End If
        Next

        MsgBox("fatto")
    End Sub

End Class
