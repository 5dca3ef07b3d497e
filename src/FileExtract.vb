Imports System.IO
Imports Microsoft.Deployment.Compression.Cab


''' <summary>
''' Each method opens the theme package as a cabinet and takes the first entry whose name equals
''' filename_.
''' </summary>
Public Class FileExtract
    Public Shared Function Extractimage(ByVal filename_ As String, ByVal themepath As String) As Image
        Dim ci As New CabInfo(themepath)
        For Each asd As CabFileInfo In ci.GetFiles()

            If asd.Name = filename_ Then
                ' Image.FromStream needs its stream to stay open for as long as the image is used.
                Dim a As Image = Image.FromStream(asd.OpenRead)
                Return a

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function PlayAudio(ByVal filename_ As String, ByVal themepath As String) As Stream
        ' Returns Nothing when the package file does not exist.
        If File.Exists(themepath) <> True Then
            Return Nothing
        End If
        Dim ci As New CabInfo(themepath)
        For Each imagecab As CabFileInfo In ci.GetFiles()

            If imagecab.Name = filename_ Then
                ' The caller owns this stream and must close it.
                Dim a As Stream = imagecab.OpenRead
                Return a

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function Extractcursors(ByVal filename_ As String, ByVal themepath As String) As StreamReader
        Dim ci As New CabInfo(themepath)
        For Each asd As CabFileInfo In ci.GetFiles()

            If asd.Name = filename_ Then
                Dim fsd As StreamReader = asd.OpenText()
                Return fsd

            End If

        Next
        Return Nothing

    End Function
    Public Shared Function Extractwave(ByVal filename_ As String, ByVal themepath As String, ByVal dist As String)
        Dim ci As New CabInfo(themepath)
        For Each asd As CabFileInfo In ci.GetFiles()

            If asd.Name = filename_ Then

                ' Writes the matched entry to the path in dist.
                ci.UnpackFile(asd.Name, dist)
                Exit For

            End If

        Next
        ' Returns Nothing whether or not an entry matched.
        Return Nothing
    End Function
End Class
