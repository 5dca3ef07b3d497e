' Opens a Windows theme pack as a cabinet archive, sorts its entries into a four-branch tree by
' file type, and fills the MoreOption form from the pack's theme text. Selecting a tree node
' previews the entry: theme text in the rich text box, images in the picture box, and cursors as
' the tree's own cursor. The context menu then saves or plays the selected entry through
' FileExtract. Themepath and ThemeText are set when a pack is opened and are read by every later
' handler, so a pack must be opened before selection, saving or playback can work.
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Deployment.Compression.Cab
Public Class Frmain
    ''' <summary>
    ''' Shared path of the open pack, assigned only after the chosen file is confirmed to exist; the
    ''' selection and save handlers check it with File.Exists before using it.
    ''' </summary>
    Public Shared Themepath As String
    ''' <summary>
    ''' The Win32 call takes a file path and returns a cursor handle, which also works for animated
    ''' .ani files; that is why cursors are written to a temporary file before preview.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="LoadCursorFromFile")>
    Private Shared Function LoadCursorFromFile(ByVal lpFileName As String) As IntPtr
    End Function
    ''' <summary>
    ''' Raw text of the pack's .theme entry; the Theme preview and "Save Theme as" output it
    ''' unchanged.
    ''' </summary>
    Private ThemeText As String
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Only the children are removed, so the four root nodes stay in place for the open handler,
    ''' which adds to them by index.
    ''' </summary>
    Private Sub ClearSubNod()
        For Each rootNode As TreeNode In ListTheme.Nodes
            If rootNode.Nodes.Count > 0 Then
                rootNode.Nodes.Clear()
            End If
        Next
    End Sub
    Dim opendialog As New OpenFileDialog With {.Filter = "Theme file |*.themepack;*.deskthemepack"}
    Private Sub TButton1_Click(sender As Object, e As EventArgs) Handles TButton1.Click
        Try
            Dim i As Integer
            Dim r, BG, C, L As String
            Dim lc As Integer
            If opendialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Resets the MoreOption lists and interval so values from a previously opened pack
                ' do not carry over.
                MoreOption.Interval_.Value = 0
                MoreOption.ComboBackground.Items.Clear()
                ClearSubNod()
                MoreOption.ComboSound.Items.Clear()

                If File.Exists(opendialog.FileName) Then
                    Themepath = opendialog.FileName
                Else
                    Exit Sub
                End If
                ' The pack is read as a cabinet archive. Each entry goes under a root node by
                ' index: 0 Theme, 1 Images, 2 Sounds, 3 Cursors, the order the designer adds them
                ' in. The .theme entries are read first, so every image is checked against this
                ' pack's theme text, which is empty when the pack has none.
                Dim cab As New CabInfo(Themepath)
                ThemeText = ""
                ' OrderBy sorts on a Boolean, and False comes before True, so ".theme" entries
                ' (key False) come first; because OrderBy is stable, every other entry keeps its
                ' archive order.
                For Each entry As CabFileInfo In cab.GetFiles.OrderBy(Function(f) IO.Path.GetExtension(f.Name).ToLower <> ".theme")
                    Select Case IO.Path.GetExtension(entry.Name).ToLower
                        Case ".theme"
                            ListTheme.Nodes(0).Nodes.Add(entry.Name)
                            ' ThemeText keeps the text of the last .theme entry met. The line
                            ' scan below and the Theme view read this copy.
                            ThemeText = entry.OpenText().ReadToEnd
                        Case ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".tiff" 'check if file extension equals to jpg | jpeg | png | gif | bmp | tiff
                            ListTheme.Nodes(1).Nodes.Add(entry.Name)
                            MoreOption.ComboBackground.Items.Add(entry.Name)


                            ' Marks the image red when its name appears anywhere in the theme
                            ' text; this is a plain substring test, not a parse of the theme keys.
                            If ThemeText.Contains(entry.Name) Then
                                ListTheme.Nodes(1).Nodes(ListTheme.Nodes(1).Nodes.Count - 1).ForeColor = Color.Red
                            End If

                        Case ".wav"
                            ListTheme.Nodes(2).Nodes.Add(entry.Name)
                            MoreOption.ComboSound.Items.Add(entry.Name)

                        Case ".cur", ".ani"
                            ListTheme.Nodes(3).Nodes.Add(entry.Name)
                    End Select

                Next
                ' Each line is looked up by splitting the whole text again on every pass; the
                ' count and the index both come from the same text.
                For lc = 0 To ThemeText.Split(vbCrLf).Length - 1
                    C = ThemeText.Split(Environment.NewLine)(lc)
                    If C.Contains("ColorizationColor=") Then
                        ' Keeps the text after the first uppercase "X", so
                        ' "ColorizationColor=0X8000FF" becomes "#8000FF" for the colour control
                        ' and "0X8000FF" for the label.
                        MoreOption.ColorX1.SetColor = ColorTranslator.FromHtml("#" & C.Split("X")(1))
                        MoreOption.LabelX6.Text = "0X" & C.Split("X")(1)
                    End If
                    L = ThemeText.Split(Environment.NewLine)(lc)
                    If L.Contains("Interval=") Then
                        ' Parses the value from C, which holds the same line as L; for example,
                        ' "Interval=1800000" gives 1800000. Text that is not numeric makes CInt
                        ' throw, and the outer Catch reports it.
                        MoreOption.Interval_.Value = CInt(C.Split("=")(1))
                    End If

                    r = ThemeText.Split(Environment.NewLine)(lc)
                    ' The flag i starts at 0 and is set to 1 here, so only the first DisplayName
                    ' line in the text sets the label.
                    If r.Contains("DisplayName=") AndAlso i = 0 Then
                        MoreOption.LabelX5.Text = r.Split("=")(1)
                        i = 1
                    End If
                    BG = ThemeText.Split(Environment.NewLine)(lc)
                    If BG.Contains("BrandImage=") Then
                        ' The BrandImage value removes the matching image from the background list
                        ' and is then shown in its own label.
                        CheckBackGround(BG.Split("=")(1))
                        MoreOption.LabelX9.Text = BG.Split("=")(1)
                    End If

                Next
                ListTheme.ExpandAll()

                ' Selecting the root and then the first .theme child raises AfterSelect, which
                ' shows the theme text straight away.
                ListTheme.SelectedNode = ListTheme.Nodes(0)
                If ListTheme.Nodes(0).Nodes.Count > 0 Then
                    ListTheme.SelectedNode = ListTheme.Nodes(0).Nodes(0)
                End If
            End If

        Catch ex As Exception
            ' Any failure is shown as a message, including an unreadable archive or a malformed
            ' line; whatever was filled before the failure stays as it is.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Info")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first list item whose name occurs in Imgname; for example, "...\img0.jpg"
    ''' contains "img0.jpg". It returns right after the removal, so the loop never continues over
    ''' the changed collection.
    ''' </summary>
    Private Sub CheckBackGround(Imgname As String)
        For Each item In MoreOption.ComboBackground.Items
            If Imgname.Contains(item) Then
                MoreOption.ComboBackground.Items.Remove(item)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub Frmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListTheme.BackColor = Color.FromArgb(30, 30, 30)
        ListTheme.ForeColor = Color.WhiteSmoke
        ' Writes the embedded compression DLLs next to the executable when they are missing, so
        ' they are present before the open handler first uses CabInfo.
        Dim loc As String = Path.GetFullPath(Application.StartupPath) & "\Microsoft.Deployment.Compression.Cab.dll"
        If Not File.Exists(loc) Then
            File.WriteAllBytes(loc, My.Resources.Microsoft_Deployment_Compression_Cab)
        End If
        loc = Path.GetFullPath(Application.StartupPath) & "\Microsoft.Deployment.Compression.dll"
        If Not File.Exists(loc) Then
            File.WriteAllBytes(loc, My.Resources.Microsoft_Deployment_Compression)

        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the forms' closing events.
    ''' </summary>
    Private Sub Btnexit_Click(sender As Object, e As EventArgs) Handles Btnexit.Click
        End
    End Sub

    Private Sub ListTheme_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles ListTheme.AfterSelect
        ListTheme.Cursor = Cursors.Default
        ' Preview cursors go into a fixed temp subfolder, which is deleted and recreated on each
        ' selection; failures are ignored so that selection still goes ahead.
        Dim IconTempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\WTVCURSOR"


        Try
            If Directory.Exists(IconTempFolder) Then
                Directory.Delete(IconTempFolder, True)
            End If
            Directory.CreateDirectory(IconTempFolder)
        Catch

        End Try
        If Not File.Exists(Themepath) Then
            ContextMenuStripX1.Enabled = False
        End If
        If ListTheme.Nodes.Count = 0 Then
            ContextMenuStripX1.Enabled = False
        End If
        ' The menu is re-enabled here whatever the checks above found, so only the Case Else
        ' branch below leaves it disabled.
        ContextMenuStripX1.Enabled = True
        Select Case Path.GetExtension(ListTheme.SelectedNode.Text).ToLower
            Case ".theme"
                RichTextBoxX1.Clear()
                RichTextBoxX1.Visible = True
                RichTextBoxX1.AppendText(ThemeText)
                SaveXToolStripMenuItem.Text = "Save Theme as"
                PlayAudioToolStripMenuItem.Enabled = False
            Case ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".tiff"
                RichTextBoxX1.Visible = False
                SaveXToolStripMenuItem.Text = "Save Image as"
                PlayAudioToolStripMenuItem.Enabled = False
                ' The rich text box is hidden so the picture box shows; the image is extracted
                ' from the pack by entry name.
                Pic_.Image = FileExtract.Extractimage(ListTheme.SelectedNode.Text, Themepath)
            Case ".wav"
                SaveXToolStripMenuItem.Text = "Save Sound as"
                PlayAudioToolStripMenuItem.Enabled = True
            Case ".cur", ".ani"
                SaveXToolStripMenuItem.Text = "Save Cursor as"
                PlayAudioToolStripMenuItem.Enabled = False
                ' The cursor is written to disk under its entry name because LoadCursorFromFile
                ' needs a file path.
                IconTempFolder = Path.Combine(IconTempFolder, Path.GetFileName(ListTheme.SelectedNode.Text))
                Using output As New FileStream(IconTempFolder, FileMode.Create, FileAccess.Write)
                    FileExtract.Extractcursors(ListTheme.SelectedNode.Text, Themepath).BaseStream.CopyTo(output)
                End Using
                ListTheme.Cursor = New Cursor(LoadCursorFromFile(IconTempFolder))
            Case Else
                ContextMenuStripX1.Enabled = False
        End Select

    End Sub

    Private Sub SaveXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveXToolStripMenuItem.Click
        If Not File.Exists(Themepath) Then Exit Sub
        If ListTheme.Nodes.Count = 0 Then Exit Sub

        ' The filter allows only the selected entry's extension, and the suggested file name is
        ' the entry name itself.
        Dim saveDialog As New SaveFileDialog With {.Filter = "Supported file |*" & Path.GetExtension(ListTheme.SelectedNode.Text), .FileName = ListTheme.SelectedNode.Text}
        If saveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The branch is chosen by the Name of the parent root node, not by the entry's
            ' extension.
            Select Case ListTheme.SelectedNode.Parent.Name
                Case "Theme"
                    ' The dialog has asked before an existing file is overwritten.
                    File.Create(saveDialog.FileName).Close()
                    File.WriteAllText(saveDialog.FileName, ThemeText)
                Case "Images"
                    Dim savedImage As Image = FileExtract.Extractimage(ListTheme.SelectedNode.Text, Themepath)
                    ' The output encoding follows the chosen file name's extension, not the format
                    ' of the source image.
                    savedImage.Save(saveDialog.FileName, GetImageformat(saveDialog.FileName))

                Case "Sounds"
                    FileExtract.Extractwave(ListTheme.SelectedNode.Text, Themepath, saveDialog.FileName)
                Case "Cursors"
                    Using output As New FileStream(saveDialog.FileName, FileMode.Create, FileAccess.Write)
                        FileExtract.Extractcursors(ListTheme.SelectedNode.Text, Themepath).BaseStream.CopyTo(output)
                    End Using

            End Select
            Thread.Sleep(200)
            MsgBox("Saved successfully", MsgBoxStyle.OkOnly, "Save")
        End If
    End Sub
    ''' <summary>
    ''' Lower-cases the extension before matching, so "pic.JPEG" gives Jpeg; an unlisted extension
    ''' such as ".tif" falls through to Png.
    ''' </summary>
    Private Function GetImageformat(ByVal Filename_ As String) As System.Drawing.Imaging.ImageFormat
        Dim ext As String = IO.Path.GetExtension(Filename_).ToLower
        Select Case ext
            Case ".jpg", ".jpeg"
                Return Drawing.Imaging.ImageFormat.Jpeg
            Case ".png"
                Return Drawing.Imaging.ImageFormat.Png
            Case ".bmp"
                Return Drawing.Imaging.ImageFormat.Bmp
            Case ".gif"
                Return Drawing.Imaging.ImageFormat.Gif
            Case ".tiff"
                Return Drawing.Imaging.ImageFormat.Tiff
        End Select
        Return Drawing.Imaging.ImageFormat.Png ' return png for any other extension
    End Function
    Private Sub PlayAudioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayAudioToolStripMenuItem.Click
        ' Plays in the background without blocking the form; a new Play call replaces any sound
        ' that is already playing.
        My.Computer.Audio.Play(FileExtract.Extractaudio(ListTheme.SelectedNode.Text, Themepath), AudioPlayMode.Background)
    End Sub

    Private Sub BtnDetails_Click(sender As Object, e As EventArgs) Handles BtnDetails.Click
        ' Shown modally, with its controls already filled by the open handler.
        MoreOption.ShowDialog()
    End Sub

    ''' <summary>
    ''' Undoes the preview cursor set during selection once the pointer leaves the tree.
    ''' </summary>
    Private Sub ListTheme_MouseLeave(sender As Object, e As EventArgs) Handles ListTheme.MouseLeave
        ListTheme.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets up the About default instance before showing it modally.
    ''' </summary>
    Private Sub LabelX1_Click(sender As Object, e As EventArgs) Handles LabelX1.Click
        About.ShowIcon = False
        About.ShowInTaskbar = False
        About.StartPosition = FormStartPosition.CenterScreen
        About.Theme1.Text = "About"
        About.ShowDialog()

    End Sub
End Class
