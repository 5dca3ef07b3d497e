''' <summary>
''' The dark controls that every window is made of: the mouse events that they hand on, the
''' close button inside a container.
''' </summary>
<TestFixture>
Public Class ControlTests
    <Test>
    Public Sub EachMouseEventIsRaisedOnceAndACloseButtonOnAPanelClosesItsForm()
        Dim form As New Form
        Dim panel As New Panel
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
            Assert.That(raised, [Is].EquivalentTo({"enter", "down", "up", "click", "leave"}), target.GetType().Name)
        Next
        closing.Update()
        Assert.That(form.IsDisposed)
    End Sub
End Class
