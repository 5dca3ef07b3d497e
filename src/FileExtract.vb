' Four shared helpers open the cabinet archive at themepath, walk its entries in order and act on
' the first entry whose name equals filename_. They decode it as an image, return it as a raw
' stream or text reader, or unpack it to disk. Each call opens the archive anew and no state is
' kept between calls. A name with no match yields Nothing.
Imports System.IO
Imports Microsoft.Deployment.Compression.Cab


Public Class FileExtract
    Public Shared Function Extractimage(ByVal filename_ As String, ByVal themepath As String) As Image
        Dim ci As New CabInfo(themepath)
        For Each entry As CabFileInfo In ci.GetFiles()

            If entry.Name = filename_ Then
                ' The image is decoded from the entry's open stream, so only the first matching
                ' entry is used.
                Return Image.FromStream(entry.OpenRead)

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function Extractaudio(ByVal filename_ As String, ByVal themepath As String) As Stream
        ' A missing archive returns Nothing before CabInfo is built.
        If Not File.Exists(themepath) Then
            Return Nothing
        End If
        Dim ci As New CabInfo(themepath)
        For Each entry As CabFileInfo In ci.GetFiles()

            If entry.Name = filename_ Then
                ' The open stream goes to the caller to read and close.
                Return entry.OpenRead

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function Extractcursors(ByVal filename_ As String, ByVal themepath As String) As StreamReader
        Dim ci As New CabInfo(themepath)
        For Each entry As CabFileInfo In ci.GetFiles()

            If entry.Name = filename_ Then
                ' The entry is returned as a text reader that the caller owns.
                Return entry.OpenText()

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function Extractwave(ByVal filename_ As String, ByVal themepath As String, ByVal destination As String)
        Dim ci As New CabInfo(themepath)
        For Each entry As CabFileInfo In ci.GetFiles()

            If entry.Name = filename_ Then

                ' Writes the matched entry to the path in destination.
                ci.UnpackFile(entry.Name, destination)
                ' Stops at the first match, so a repeated name is unpacked only once.
                Exit For

            End If

        Next
        ' Returns Nothing whether or not a match was found; the output is the file written to
        ' destination.
        Return Nothing
    End Function
End Class
