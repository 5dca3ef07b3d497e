''' <summary>
''' Opening a pack, previewing, saving, playing and the theme details, through the main window's own
''' handlers, with the modal windows answered as a user would; and the extraction rules that they rest on.
''' </summary>
<TestFixture>
Public Class ThemePackTests
    ''' <summary>
    ''' Built once for the fixture. Tests that need another content call MakePack themselves. The
    ''' loose files that MakePack leaves beside Pack are what Entry compares extracted bytes
    ''' against.
    ''' </summary>
    Private Shared Pack As String
    Private Main As Frmain
    Private Said As List(Of String)

    <OneTimeSetUp>
    Public Sub MakeTestPack()
        Pack = MakePack(ThemeText)
    End Sub

    <SetUp>
    Public Sub ShowMainWindow()
        ' Clearing the default MoreOption means the details window that a test inspects was
        ' created for that test, not carried over from another.
        My.MyProject.Forms.MoreOption = Nothing
        Said = New List(Of String)
        Main = New Frmain()
        Main.Show()
    End Sub

    <TearDown>
    Public Sub CloseMainWindow()
        Main.Dispose()
    End Sub

    Private Sub OpenPack(ByVal path As String, ByVal ParamArray more As Action(Of Form)())
        ' The first new modal window is the open dialog. Any further answers go to the windows
        ' that follow, in order. Answering fails if an answer is left unused, so an expected
        ' message box that never appears fails the test.
        Answering(Sub() Main.TButton1.PerformClick(), {ChooseFile(path)}.Concat(more).ToArray())
    End Sub

    Private Function Node(ByVal root As Integer, ByVal name As String) As TreeNode
        ' Single throws when the name is missing or repeated under that root. Roots are indexed
        ' Theme 0, Images 1, Sounds 2, Cursors 3.
        Return Main.ListTheme.Nodes(root).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
    End Function

    Private Function Entry(ByVal name As String) As Byte()
        ' The lookup is by file name in the pack's folder, so it only fits entries kept at the
        ' pack's root, such as ding.wav and arrow.cur.
        Return File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(Pack), name))
    End Function

    <Test>
    Public Sub OpeningAPackListsEachEntryUnderItsRootAndShowsTheThemeText()
        ' An image listed before the .theme entry is checked against the theme text too; a pack with
        ' no .theme entry keeps nothing of the previous pack's text.
        OpenPack(MakePack(ThemeText, "DesktopBackground/img1.jpg ocean.theme"))
        ' Red marks the image that the theme text names as its wallpaper.
        Assert.That(Node(1, "img1.jpg").ForeColor, [Is].EqualTo(Color.Red))
        OpenPack(MakePack(ThemeText, "DesktopBackground/img1.jpg ding.wav"))
        Assert.That(Node(1, "img1.jpg").ForeColor, [Is].Not.EqualTo(Color.Red))
        ' This pack has no .theme entry, so an interval of 0 shows that the first pack's 30000 was
        ' not kept.
        Assert.That(My.MyProject.Forms.MoreOption.Interval_.Value, [Is].EqualTo(0))

        OpenPack(Pack)

        Dim listed = Main.ListTheme.Nodes.Cast(Of TreeNode)().Select(Function(root) root.Text & ":" & String.Join(",", root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text)))
        Assert.That(listed, [Is].EqualTo({"Theme:ocean.theme", "Images:img1.jpg,img2.png,logo.png", "Sounds:ding.wav", "Cursors:arrow.cur"}))
        Assert.That(Node(1, "img1.jpg").ForeColor, [Is].EqualTo(Color.Red))
        Assert.That(Node(1, "img2.png").ForeColor, [Is].Not.EqualTo(Color.Red))
        Assert.That(Main.ListTheme.SelectedNode.Text, [Is].EqualTo("ocean.theme"))
        Assert.That(Main.RichTextBoxX1.Visible And Main.RichTextBoxX1.Text.Contains("DisplayName=Ocean Test"))
    End Sub

    <Test>
    Public Sub APackThatCannotBeReadIsReportedInInfoAndTheProgramGoesOn()
        Dim notACabinet As String = Path.Combine(Path.GetDirectoryName(Pack), "notes.themepack")
        File.WriteAllText(notACabinet, "not a cabinet")
        ' The cabinet reader's error text reaches an Info box. The next pack's non-numeric
        ' interval is reported the same way. Opening the good pack afterwards, with exactly two
        ' boxes seen, shows that the program went on.
        OpenPack(notACabinet, Accept(Said))
        OpenPack(MakePack(ThemeText.Replace("Interval=30000", "Interval=often")), Accept(Said))
        OpenPack(Pack)

        Assert.That(Said(0), Does.StartWith("Info: ").And.Contains("no valid cabinets found"))
        Assert.That(Said(1), Does.StartWith("Info: ").And.Contains("often"))
        Assert.That(Said.Count, [Is].EqualTo(2))
        Assert.That(Main.ListTheme.SelectedNode.Text, [Is].EqualTo("ocean.theme"))
    End Sub

    <Test>
    Public Sub SelectingAnEntryPreviewsIt()
        OpenPack(Pack)

        Main.ListTheme.SelectedNode = Node(1, "img1.jpg")
        ' img1.jpg was made 64x48 by MakePack.
        Assert.That(Main.Pic_.Image.Size, [Is].EqualTo(New Size(64, 48)))
        Assert.That(Main.RichTextBoxX1.Visible, [Is].False)

        Main.ListTheme.SelectedNode = Node(3, "arrow.cur")
        ' The cursor is first written to the WTVCURSOR temp folder and loaded from there.
        Assert.That(File.ReadAllBytes(Path.Combine(Path.GetTempPath(), "WTVCURSOR", "arrow.cur")), [Is].EqualTo(Entry("arrow.cur")))
        Assert.That(Main.ListTheme.Cursor.Handle, [Is].Not.EqualTo(IntPtr.Zero).And.Not.EqualTo(Cursors.Default.Handle))
        ' Leaving the tree is expected to restore the default cursor.
        Raise(Main.ListTheme, "OnMouseLeave", EventArgs.Empty)
        Assert.That(Main.ListTheme.Cursor, [Is].EqualTo(Cursors.Default))

        Main.ListTheme.SelectedNode = Node(2, "ding.wav")
        Assert.That(Main.ContextMenuStripX1.Enabled And Main.PlayAudioToolStripMenuItem.Enabled)
        ' Selecting a root node rather than an entry disables the context menu.
        Main.ListTheme.SelectedNode = Main.ListTheme.Nodes(2)
        Assert.That(Main.ContextMenuStripX1.Enabled, [Is].False)
    End Sub

    Private Sub SaveAs(ByVal name As String, ByVal target As String, ByVal ParamArray more As Action(Of Form)())
        Main.ListTheme.SelectedNode = Main.ListTheme.Nodes.Cast(Of TreeNode)().SelectMany(Function(root) root.Nodes.Cast(Of TreeNode)()).Single(Function(n) n.Text = name)
        ' The save dialog is answered first, then any extra answers such as an overwrite prompt,
        ' and last the success box, which is noted in Said.
        Answering(Sub() Main.SaveXToolStripMenuItem.PerformClick(), {ChooseFile(Path.Combine(Path.GetDirectoryName(Pack), target))}.Concat(more).Concat({Accept(Said)}).ToArray())
    End Sub

    <Test>
    Public Sub SavingWritesTheSelectedEntry()
        OpenPack(Pack)
        Dim folder As String = Path.GetDirectoryName(Pack)
        SaveAs("ocean.theme", "saved.theme")
        File.WriteAllText(Path.Combine(folder, "existing.theme"), "old")
        ' The overwrite prompt is accepted into a throwaway list, so Said holds only the five
        ' success messages.
        SaveAs("ocean.theme", "existing.theme", Accept(New List(Of String)))
        ' The PNG entry is written as a BMP, converted but kept at 32x16.
        SaveAs("img2.png", "saved.bmp")
        SaveAs("ding.wav", "saved.wav")
        SaveAs("arrow.cur", "saved.cur")

        Assert.That(File.ReadAllText(Path.Combine(folder, "saved.theme")), [Is].EqualTo(ThemeText))
        Assert.That(File.ReadAllText(Path.Combine(folder, "existing.theme")), [Is].EqualTo(ThemeText))
        Using saved As Image = Image.FromFile(Path.Combine(folder, "saved.bmp"))
            Assert.That(saved.RawFormat, [Is].EqualTo(Imaging.ImageFormat.Bmp))
            Assert.That(saved.Size, [Is].EqualTo(New Size(32, 16)))
        End Using
        Assert.That(File.ReadAllBytes(Path.Combine(folder, "saved.wav")), [Is].EqualTo(Entry("ding.wav")))
        Assert.That(File.ReadAllBytes(Path.Combine(folder, "saved.cur")), [Is].EqualTo(Entry("arrow.cur")))
        Assert.That(Said, [Is].EqualTo(Enumerable.Repeat("Save: Saved successfully", 5)))
    End Sub

    ''' <summary>
    ''' ALSA's file device writes each buffer of 8000 bytes as it fills, the last on closing.
    ''' </summary>
    Private Function Played(ByVal file As String) As Boolean
        ' The 44 skipped bytes are this wav's header: RIFF 12, fmt chunk 24, data header 8. 8000
        ' bytes are the first 4000 16-bit mono samples, the first buffer that the device writes.
        Return IO.File.Exists(file) AndAlso IO.File.ReadAllBytes(file).Take(8000).SequenceEqual(Entry("ding.wav").Skip(44).Take(8000))
    End Function

    <Test>
    Public Sub PlayingSendsTheWavSamplesToTheSoundDevice()
        ' ALSA reads $HOME/.asoundrc when it is first used: this device writes what it plays to a file.
        Dim rawFile As String = Path.Combine(Path.GetDirectoryName(Pack), "played.raw")
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(Pack), ".asoundrc"), "pcm.!default { type file; slave.pcm ""null""; file """ & rawFile & """; format ""raw"" }")
        ' HOME stays changed for the rest of the test run.
        Environment.SetEnvironmentVariable("HOME", Path.GetDirectoryName(Pack))
        OpenPack(Pack)

        Main.ListTheme.SelectedNode = Node(2, "ding.wav")
        Main.PlayAudioToolStripMenuItem.PerformClick()
        Assert.That(WaitFor(Function() Played(rawFile)), "played from the menu")

        ' Deleting the file makes the next wait see only what the details window plays.
        File.Delete(rawFile)
        Answering(Sub() Main.BtnDetails.PerformClick(), Sub(details)
                                                             My.MyProject.Forms.MoreOption.Btnply.PerformClick()
                                                             My.MyProject.Forms.MoreOption.BtnOk.PerformClick()
                                                         End Sub)
        Assert.That(WaitFor(Function() Played(rawFile)), "played from the details")
    End Sub

    <Test>
    Public Sub TheDetailsShowTheParsedThemeAndClose()
        OpenPack(Pack)
        Dim details As MoreOption = My.MyProject.Forms.MoreOption
        Dim shown As New List(Of String)

        Answering(Sub() Main.BtnDetails.PerformClick(), Sub(dialog)
                                                             ' ColorizationColor 0XC40078D7 read as ARGB gives
                                                             ' C40078D7, whose alpha is C4.
                                                             shown.AddRange({Main.Theme1.Text, details.Theme1.Text, details.LabelX5.Text, details.LabelX9.Text, details.LabelX6.Text, details.Interval_.Value.ToString(), Hex(details.ColorX1.SetColor.ToArgb())})
                                                             shown.AddRange(details.ComboBackground.Items.Cast(Of String)().Concat(details.ComboSound.Items.Cast(Of String)()))
                                                             details.BtnOk.PerformClick()
                                                         End Sub)
        ' The second opening is closed with the close button instead of OK. The shared details
        ' instance must end up hidden either way.
        Answering(Sub() Main.BtnDetails.PerformClick(), Sub(dialog) Click(details.CloseButton1))

        ' Labels may carry padding spaces, so each shown text is trimmed first.
        Assert.That(shown.Select(Function(s) s.Trim()), [Is].EqualTo({".: Windows Theme Viewer :.", "Details", "Ocean Test", "%ThemeDir%logo.png", "0XC40078D7", "30000", "C40078D7", "img1.jpg", "img2.png", "ding.wav"}))
        Assert.That(details.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub FileExtractFindsEntriesAtTheRootAndInFolders()
        Dim wave As String = Path.Combine(Path.GetDirectoryName(Pack), "extracted.wav")
        FileExtract.Extractwave("ding.wav", Pack, wave)

        ' img1.jpg is stored under DesktopBackground, yet it is found by its bare name.
        Assert.That(FileExtract.Extractimage("img1.jpg", Pack).Size, [Is].EqualTo(New Size(64, 48)))
        ' The wav is 44 + 24000 = 24044 bytes, so reading 100000 returns the whole stream.
        ' Equality proves that nothing was cut.
        Assert.That(New BinaryReader(FileExtract.Extractaudio("ding.wav", Pack)).ReadBytes(100000), [Is].EqualTo(Entry("ding.wav")))
        ' A pack path that does not exist gives Nothing instead of an exception.
        Assert.That(FileExtract.Extractaudio("ding.wav", Pack & ".missing"), [Is].Null)
        ' arrow.cur is 17 bytes, so 100 reads all of it.
        Assert.That(New BinaryReader(FileExtract.Extractcursors("arrow.cur", Pack).BaseStream).ReadBytes(100), [Is].EqualTo(Entry("arrow.cur")))
        Assert.That(File.ReadAllBytes(wave), [Is].EqualTo(Entry("ding.wav")))
    End Sub
End Class
