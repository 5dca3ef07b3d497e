''' <summary>
''' The program run as its own process, as a user starts it, and clicked with xdotool.
''' </summary>
<TestFixture>
Public Class ProgramTests
    Private Shared ReadOnly Built As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Copies the built program to a new folder, without the two cabinet libraries.
    ''' </summary>
    Private Shared Function CopyOfProgram() As String
        Dim folder As String = NewFolder()
        For Each file As String In Directory.GetFiles(Built).Where(Function(f) Not Path.GetFileName(f).StartsWith("Microsoft.Deployment.Compression"))
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        Return folder
    End Function

    Private Shared Function MainWindows() As String()
        Return Xdotool("search --onlyvisible --name ""Windows Theme Editor""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Starts the program and waits for its main window, one that was not there before.
    ''' </summary>
    Private Shared Function Start(ByVal folder As String, ByRef window As String) As Process
        Dim before As String() = MainWindows()
        Dim run As Process = Process.Start(New ProcessStartInfo("mono", "WindowsThemeViewer.exe") With {.WorkingDirectory = folder, .UseShellExecute = False})
        WaitFor(Function() MainWindows().Except(before).Any())
        window = MainWindows().Except(before).FirstOrDefault()
        Return run
    End Function

    <Test>
    Public Sub StartingShowsTheMainWindowAndWritesTheCabinetLibrariesBesideTheProgram()
        Dim folder As String = CopyOfProgram()
        Dim window As String = Nothing
        Using run As Process = Start(folder, window)
            Assert.That(window, [Is].Not.Null)
            For Each library As String In {"Microsoft.Deployment.Compression.dll", "Microsoft.Deployment.Compression.Cab.dll"}
                Assert.That(File.ReadAllBytes(Path.Combine(folder, library)), [Is].EqualTo(File.ReadAllBytes(Path.Combine(Built, library))))
            Next
            run.Kill()
        End Using
    End Sub

    <Test>
    Public Sub TheExitButtonAndTheCloseButtonEndTheProgram()
        Dim folder As String = CopyOfProgram()
        ' The centres of Btnexit and CloseButton1 in the designer's 795x513 window.
        For Each target As Point In {New Point(271, 487), New Point(781, 10)}
            Dim window As String = Nothing
            Using run As Process = Start(folder, window)
                Dim size As String() = Xdotool("getwindowgeometry " & window).Split({"Geometry: "}, StringSplitOptions.None)(1).Split("x"c)
                Xdotool(String.Format("mousemove --window {0} {1} {2} click 1", window, target.X * CInt(size(0)) \ 795, target.Y * CInt(size(1)) \ 513))
                Assert.That(run.WaitForExit(20000), target.ToString())
            End Using
        Next
    End Sub
End Class
