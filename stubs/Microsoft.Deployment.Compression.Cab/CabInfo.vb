' Stand-in, on this machine, for the cabinet library's Microsoft.Deployment.Compression.Cab.dll,
' which the program embeds and writes beside itself. The real one calls Windows' cabinet.dll, which
' cannot run here, so the cabinet work is handed to Debian's cabextract: "cabextract -l" lists the
' entries and "cabextract -p -F" writes one of them out. A file that is not a cabinet raises an
' IOException that carries cabextract's own message.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Text
Imports Microsoft.Deployment.Compression

Namespace Microsoft.Deployment.Compression.Cab

    Public Class CabInfo
        Inherits ArchiveInfo

        Public Sub New(ByVal path As String)
            MyBase.New(path)
        End Sub

        Public Overrides Function GetFiles() As IList(Of ArchiveFileInfo)
            Dim files As New List(Of ArchiveFileInfo)
            Dim inTable As Boolean = False
            ' The listing is a table, "size | date time | name", between a line of dashes and a
            ' blank line.
            For Each line As String In Encoding.UTF8.GetString(Cabextract("-l", FullName)).Split(ControlChars.Lf)
                If line.StartsWith("---") Then
                    inTable = True
                ElseIf inTable AndAlso line.Trim() = "" Then
                    Exit For
                ElseIf inTable Then
                    files.Add(New CabFileInfo(Me, line.Split(New String() {" | "}, 3, StringSplitOptions.None)(2)))
                End If
            Next
            Return files
        End Function

        ''' <summary>
        ''' Runs cabextract and returns what it writes to its standard output.
        ''' </summary>
        Friend Shared Function Cabextract(ByVal ParamArray args As String()) As Byte()
            Dim quoted = args.Select(Function(a) """" & a.Replace("\", "\\").Replace("""", "\""") & """")
            Dim start As New ProcessStartInfo("cabextract", String.Join(" ", quoted)) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using run As Process = Process.Start(start), output As New MemoryStream
                Dim errors = run.StandardError.ReadToEndAsync()
                run.StandardOutput.BaseStream.CopyTo(output)
                run.WaitForExit()
                If run.ExitCode <> 0 Then Throw New IOException(errors.Result.Trim())
                Return output.ToArray()
            End Using
        End Function
    End Class

    Public Class CabFileInfo
        Inherits ArchiveFileInfo

        Private ReadOnly Cabinet As CabInfo

        Friend Sub New(ByVal owner As CabInfo, ByVal path As String)
            MyBase.New(path)
            Cabinet = owner
        End Sub

        Public Overrides Function OpenRead() As Stream
            Return New MemoryStream(CabInfo.Cabextract("-q", "-p", "-F", Path, Cabinet.FullName))
        End Function
    End Class
End Namespace
