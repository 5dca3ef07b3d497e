''' <summary>
''' Turns its parent into a borderless dark window. On handle creation it fills the parent and sits
''' behind the other controls, and when the parent is a Form it removes the border and sets the
''' form's colours. OnPaint lays down a dark gradient, then textured regions, then a centred title
''' taken from Text.
''' </summary>
Class Theme : Inherits Control
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        Dock = DockStyle.Fill
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        DoubleBuffered = True
        ' SendToBack keeps the docked fill behind sibling controls so they stay visible on top.
        SendToBack()
        BackColor = Color.FromArgb(40, 40, 40)

        If TypeOf Parent Is Form Then
            With CType(Parent, Form)
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .BackColor = Color.FromArgb(40, 40, 40)
                .ForeColor = Color.White
            End With
        End If

        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim G As Graphics = e.Graphics
        G.Clear(Color.FromArgb(40, 40, 40))
        Dim Base As New Rectangle(0, 0, Width, Height)
        Dim BaseGrad As New Drawing2D.LinearGradientBrush(Base, Color.FromArgb(25, 25, 25), Color.FromArgb(35, 35, 35), 90.0F)
        G.FillRectangle(BaseGrad, Base)


        ' The fills run in order and overlap: the content texture from y = 20, then inner-texture
        ' strips along the bottom 5 pixels and the left and right 5-pixel edges. The 20-pixel
        ' title bar comes last and covers the tops of the side strips; rectangles that run past
        ' the client area are clipped.
        G.FillRectangle(Draw.TabBGTexture, New Rectangle(1, 20, Width - 1, Height - 1))
        G.FillRectangle(Draw.InnerTexture, New Rectangle(1, Height - 5, Width - 1, Height - 1))
        G.FillRectangle(Draw.InnerTexture, New Rectangle(1, 1, 5, Height - 1)) 'Left
        G.FillRectangle(Draw.InnerTexture, New Rectangle(Width - 5, 1, 5, Height - 1))
        G.FillRectangle(Draw.InnerTexture, New Rectangle(0, 0, Width - 1, 20))

        ' Title in 12-point Segoe UI, centred in a 26-pixel band starting at y = -2, 21 pixels
        ' narrower than the control, and trimmed with an ellipsis.
        G.DrawString(Text, New Font("Segoe UI", 12), Brushes.White, New Rectangle(0, -2, Width - 21, 26), New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter})
    End Sub

End Class
