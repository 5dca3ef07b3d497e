''' <summary>
''' The About box, opened from the main window's "About" label.
''' </summary>
<TestFixture>
Public Class AboutTests
    ''' <summary>
    ''' The script appends all of its arguments as one line to opened.txt, so each address the About
    ''' box opens becomes one line, and the file exists only after the first one arrives. The About
    ''' box is reopened through the main window's label. It is then read and its four link labels
    ''' are pressed, all inside the modal answer.
    ''' </summary>
    <Test>
    Public Sub TheAboutBoxShowsItsLinesAndItsLinksOpenTheirAddresses()
        ' With no desktop, xdg-open hands an address to $BROWSER: this one notes it.
        Dim folder As String = NewFolder()
        Dim opened As String = Path.Combine(folder, "opened.txt")
        Dim browser As String = Path.Combine(folder, "browser")
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$@"" >> " & opened & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", browser)
        ' Clearing the default About instance makes the one read below a new window, not one left
        ' open or hidden by an earlier test.
        My.MyProject.Forms.About = Nothing
        Dim main As New Frmain()
        main.Show()
        Dim box As About = My.MyProject.Forms.About
        Dim shown As New List(Of String)

        ' The answer runs while the box is shown modally. TButton1 is expected to hide the box,
        ' which lets Answering return.
        Answering(Sub() Click(main.LabelX1), Sub(dialog)
                                                 shown.Add(box.Theme1.Text)
                                                 shown.AddRange({box.LabelX1, box.LabelX2, box.LabelX3, box.LabelX4, box.LabelX5, box.LabelX6, box.LabelX7, box.LabelX8}.Select(Function(label) label.Text))
                                                 Click(box.LabelX5)
                                                 Click(box.LabelX6)
                                                 Click(box.LabelX7)
                                                 Click(box.LabelX8)
                                                 box.TButton1.PerformClick()
                                             End Sub)

        Assert.That(shown, [Is].EqualTo({"About", "Windows Theme Viewer ", "- Simple interface.", "-  Easy to use.", "-  And free all time.",
                                         "contact@sampledev.example", "FaceBook  sampledev", "www.sampledev.example", "Youtbe  @sampledev"}))
        Assert.That(box.Visible, [Is].False)
        Dim links As String() = {"mailto:contact@sampledev.example", "https://www.facebook.com/sampledev", "http://www.sampledev.example", "https://www.youtube.com/channel/SAMPLE_CHANNEL_ID"}
        ' The browser script runs in separate processes, so WaitFor polls 100 times at 100 ms,
        ' about ten seconds, until every link has been written at least once.
        Assert.That(WaitFor(Function() File.Exists(opened) AndAlso Not links.Except(File.ReadAllLines(opened)).Any()))
        ' Each link opens once a press, though Click repaints it while pressed.
        Threading.Thread.Sleep(1000)
        ' EquivalentTo ignores order but counts repeats, so a link opened twice by one press fails
        ' here even though the wait above passed.
        Assert.That(File.ReadAllLines(opened), [Is].EquivalentTo(links))
        main.Dispose()
    End Sub
End Class
