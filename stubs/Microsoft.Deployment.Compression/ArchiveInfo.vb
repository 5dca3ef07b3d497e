' Stand-in, on this machine, for the cabinet library's Microsoft.Deployment.Compression.dll, which
' the program embeds and writes beside itself. It holds what any archive shares: its entries, an
' entry read as text, and one entry unpacked to a file. Microsoft.Deployment.Compression.Cab.dll
' reads the cabinets themselves.
Imports System.Collections.Generic
Imports System.IO

Namespace Microsoft.Deployment.Compression

    ''' <summary>
    ''' An archive file on disk.
    ''' </summary>
    Public MustInherit Class ArchiveInfo
        Protected Sub New(ByVal path As String)
            FullName = path
        End Sub

        Public ReadOnly Property FullName As String

        ''' <summary>
        ''' Every entry of the archive, in the archive's order.
        ''' </summary>
        Public MustOverride Function GetFiles() As IList(Of ArchiveFileInfo)

        ''' <summary>
        ''' Writes the first entry whose path or name is fileName to destFileName.
        ''' </summary>
        Public Sub UnpackFile(ByVal fileName As String, ByVal destFileName As String)
            For Each entry As ArchiveFileInfo In GetFiles()
                If entry.Path = fileName OrElse entry.Name = fileName Then
                    Using source As Stream = entry.OpenRead(), target As Stream = File.Create(destFileName)
                        source.CopyTo(target)
                    End Using
                    Return
                End If
            Next
            Throw New FileNotFoundException(FullName & " holds no " & fileName, fileName)
        End Sub
    End Class

    ''' <summary>
    ''' One entry of an archive.
    ''' </summary>
    Public MustInherit Class ArchiveFileInfo
        Protected Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        ''' <summary>
        ''' The entry's path inside the archive, its folders joined with "/".
        ''' </summary>
        Public ReadOnly Property Path As String

        ''' <summary>
        ''' The entry's file name, without its folders.
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                Return System.IO.Path.GetFileName(Path)
            End Get
        End Property

        Public MustOverride Function OpenRead() As Stream

        Public Function OpenText() As StreamReader
            Return New StreamReader(OpenRead())
        End Function
    End Class
End Namespace
