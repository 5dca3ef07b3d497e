Imports System.Reflection

''' <summary>
''' What the tests share: a theme pack made with gcab, answers for the modal windows that the
''' program opens, a protected event raised as a user's mouse would, and xdotool.
''' </summary>
Module Ui
    Public ReadOnly ThemeText As String = String.Join(vbCrLf, "[Theme]", "DisplayName=Ocean Test", "BrandImage=%ThemeDir%logo.png", "",
        "[Control Panel\Desktop]", "Wallpaper=%ThemeDir%DesktopBackground\img1.jpg", "", "[VisualStyles]", "ColorizationColor=0XC40078D7", "",
        "[Slideshow]", "Interval=30000", "")

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "wtv-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Makes ocean.themepack in a new folder: the theme text, two backgrounds in a subfolder, the
    ''' brand image, a 12000-frame 16-bit wav and a cursor; the pack holds those that entries names,
    ''' in its order. Each file stays beside the pack.
    ''' </summary>
    Function MakePack(ByVal text As String, Optional ByVal entries As String = "ocean.theme DesktopBackground/img1.jpg DesktopBackground/img2.png logo.png ding.wav arrow.cur") As String
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "DesktopBackground"))
        File.WriteAllText(Path.Combine(folder, "ocean.theme"), text)
        Call New Bitmap(64, 48).Save(Path.Combine(folder, "DesktopBackground/img1.jpg"), Imaging.ImageFormat.Jpeg)
        Call New Bitmap(32, 16).Save(Path.Combine(folder, "DesktopBackground/img2.png"), Imaging.ImageFormat.Png)
        Call New Bitmap(16, 16).Save(Path.Combine(folder, "logo.png"), Imaging.ImageFormat.Png)
        Using wav As New BinaryWriter(File.Create(Path.Combine(folder, "ding.wav")))
            wav.Write("RIFF".ToCharArray()) : wav.Write(36 + 24000) : wav.Write("WAVEfmt ".ToCharArray())
            wav.Write(16) : wav.Write(1S) : wav.Write(1S) : wav.Write(8000) : wav.Write(16000) : wav.Write(2S) : wav.Write(16S)
            wav.Write("data".ToCharArray()) : wav.Write(24000)
            For i As Integer = 0 To 11999
                wav.Write(CShort(8000 * Math.Sin(i / 5)))
            Next
        End Using
        File.WriteAllBytes(Path.Combine(folder, "arrow.cur"), New Byte() {0, 0, 2, 0, 1, 0, 16, 16, 0, 0, 0, 0, 0, 0, 1, 2, 3})
        Dim gcab As Process = Process.Start(New ProcessStartInfo("gcab", "-c -z ocean.themepack " & entries) With {.WorkingDirectory = folder, .UseShellExecute = False})
        gcab.WaitForExit()
        Return Path.Combine(folder, "ocean.themepack")
    End Function

    ''' <summary>
    ''' Runs action, and gives each modal window that opens meanwhile, in turn, the next answer.
    ''' </summary>
    Sub Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not seen.Contains(f))
                                   If top Is Nothing OrElse pending.Count = 0 Then Return
                                   seen.Add(top)
                                   ' Answered after this tick, so that a window that the answer opens is answered too.
                                   top.BeginInvoke(pending.Dequeue(), top)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.That(pending, [Is].Empty, "windows left unanswered")
    End Sub

    ''' <summary>
    ''' Answers an open or save dialog with this file name.
    ''' </summary>
    Function ChooseFile(ByVal name As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answers a message box with its first button, and notes its title and text.
    ''' </summary>
    Function Accept(ByVal said As List(Of String)) As Action(Of Form)
        Return Sub(box)
                   said.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                   box.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Raises a protected On... method of a control, as the mouse would.
    ''' </summary>
    Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Clicks a control as the left mouse button does: pressed (and painted so, then painted again,
    ''' as when a window passes over it while the button is held), released, clicked.
    ''' </summary>
    Sub Click(ByVal target As Control)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Raise(target, "OnMouseDown", e)
        target.Update()
        target.Refresh()
        Raise(target, "OnMouseUp", e)
        Raise(target, "OnClick", e)
    End Sub

    Function Xdotool(ByVal args As String) As String
        Dim run As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = run.StandardOutput.ReadToEnd()
        run.WaitForExit()
        Return output.Trim()
    End Function

    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 100
            If condition() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function
End Module
