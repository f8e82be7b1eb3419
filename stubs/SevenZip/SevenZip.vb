' Stand-in for SevenZipSharp and its native 7z.dll: only the members the program calls. LZMA work is
' done by SharpCompress, zip extraction by System.IO.Compression.
' Byte layout of CompressBytes/ExtractBytes: 5 LZMA property bytes, the uncompressed size as 8 bytes
' little-endian, then the LZMA stream.
Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports SharpCompress.Compressors.LZMA

Namespace Global.SevenZip

    Public Class SevenZipBase
        ''' <summary>Nothing to load: the work is done in managed code.</summary>
        Public Shared Sub SetLibraryPath(libraryPath As String)
        End Sub
    End Class

    Public Class SevenZipCompressor
        Inherits SevenZipBase

        Public Shared Property LzmaDictionarySize As Integer = 1 << 20

        Public Shared Function CompressBytes(data As Byte()) As Byte()
            Dim outStream As New MemoryStream()
            Dim body As New MemoryStream()
            Using lzma As New LzmaStream(New LzmaEncoderProperties(False, LzmaDictionarySize), False, body)
                lzma.Write(data, 0, data.Length)
                outStream.Write(lzma.Properties, 0, 5)
            End Using
            outStream.Write(BitConverter.GetBytes(CLng(data.Length)), 0, 8)
            outStream.Write(body.ToArray, 0, CInt(body.Length))
            Return outStream.ToArray
        End Function
    End Class

    Public Class SevenZipExtractor
        Inherits SevenZipBase

        Private ReadOnly archiveFullName As String

        ''' <summary>Raised on the thread that called BeginExtractArchive, once the files are out.</summary>
        Public Event ExtractionFinished As EventHandler(Of EventArgs)

        Public Sub New(archiveFullName As String)
            Me.archiveFullName = archiveFullName
        End Sub

        Public Shared Function ExtractBytes(data As Byte()) As Byte()
            Dim props(4) As Byte
            Array.Copy(data, props, 5)
            ' A size of -1 means unknown: the stream then ends with an end marker.
            Dim size As Long = BitConverter.ToInt64(data, 5)
            Dim outStream As New MemoryStream()
            Using lzma As New LzmaStream(props, New MemoryStream(data, 13, data.Length - 13), data.Length - 13, size)
                lzma.CopyTo(outStream)
            End Using
            Return outStream.ToArray
        End Function

        ''' <summary>
        ''' Extracts the zip on a worker thread. ExtractionFinished is posted back to the caller's
        ''' synchronization context, so a handler attached right after this call still gets it.
        ''' </summary>
        Public Sub BeginExtractArchive(directory As String)
            Dim context As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim failure As Exception = Nothing
                    Try
                        ZipFile.ExtractToDirectory(archiveFullName, directory)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    context.Post(
                        Sub(s)
                            If failure IsNot Nothing Then Throw New IOException(failure.Message, failure)
                            RaiseEvent ExtractionFinished(Me, EventArgs.Empty)
                        End Sub, Nothing)
                End Sub)
        End Sub
    End Class

End Namespace
