''' <summary>
''' The dark controls that every window is made of: the mouse events that they hand on, the
''' close button inside a container, and a link's text.
''' </summary>
<TestFixture>
Public Class ControlTests
    ''' <summary>
    ''' Each control gets its own event list. The close button sits inside a Panel, so its direct
    ''' parent is not the form that it is expected to close.
    ''' </summary>
    <Test>
    Public Sub EachMouseEventIsRaisedOnceAndACloseButtonOnAPanelClosesItsForm()
        Dim form As New Form
        Dim panel As New Panel
        ' With CloseApp False, the test process keeps running and only the form is expected to go.
        Dim closing As New CloseButton With {.CloseApp = False}
        panel.Controls.Add(closing)
        Dim targets As Control() = {New TButton, New LabelX, closing}
        form.Controls.AddRange({targets(0), targets(1), panel})
        form.Show()

        For Each target As Control In targets
            Dim raised As New List(Of String)
            AddHandler target.MouseEnter, Sub() raised.Add("enter")
            AddHandler target.MouseLeave, Sub() raised.Add("leave")
            AddHandler target.MouseDown, Sub() raised.Add("down")
            AddHandler target.MouseUp, Sub() raised.Add("up")
            AddHandler target.Click, Sub() raised.Add("click")
            Raise(target, "OnMouseEnter", EventArgs.Empty)
            Click(target)
            Raise(target, "OnMouseLeave", EventArgs.Empty)
            ' EquivalentTo counts each entry, so a control that raises an event both in its own
            ' handler and through the base class fails. The message names the control's type.
            Assert.That(raised, [Is].EquivalentTo({"enter", "down", "up", "click", "leave"}), target.GetType().Name)
        Next
        ' Update handles pending paint before the check that the close button's click disposed the
        ' form.
        closing.Update()
        Assert.That(form.IsDisposed)
    End Sub

    <Test>
    Public Sub ALinkWithShortTextIsDrawnWhole()
        Dim form As New Form
        Dim link As New LabelX With {.IsLink = True, .Text = "gy", .Size = New Size(80, 30)}
        form.Controls.Add(link)
        form.Show()

        Using drawn As New Bitmap(link.Width, link.Height)
            link.DrawToBitmap(drawn, New Rectangle(Point.Empty, drawn.Size))
            ' A row counts as text when any pixel in it has blue above 150.
            Dim textRows = Enumerable.Range(0, drawn.Height).Where(Function(y) Enumerable.Range(0, drawn.Width).Any(Function(x) drawn.GetPixel(x, y).B > 150))
            ' The descenders reach below the first Text.Length + 7 rows.
            Assert.That(textRows.Max(), [Is].GreaterThan(link.Text.Length + 7))
        End Using
        form.Dispose()
    End Sub
End Class
