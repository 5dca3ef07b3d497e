''' <summary>
''' Draws a text label on a texture fill, either as plain text that sets its own width to fit or as
''' a link that opens its Link address when pressed. The four mouse overrides move State between
''' None, Over and Down and request a repaint. OnPaint then picks the colour, cursor and action from
''' State, IsLink_ and MouseEven_. Every property setter invalidates, so changes show on the next
''' paint. Setup happens in OnHandleCreated rather than in a constructor, and OnSizeChanged keeps
''' the height at 18 or more.
''' </summary>
Class LabelX
    Inherits Control

    ''' <summary>
    ''' Current pointer state, written by the mouse overrides and, after a link opens, by OnPaint;
    ''' it starts as None because None is 0.
    ''' </summary>
    Private State As MouseStates

    ''' <summary>
    ''' When True, plain-text mode tints the text light blue while hovered; link mode ignores this
    ''' flag.
    ''' </summary>
    Private MouseEven_ As Boolean = False
    Public Property MouseEven() As Boolean
        Get
            Return MouseEven_
        End Get
        Set(ByVal value As Boolean)
            MouseEven_ = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Text colour for plain mode, read directly by OnPaint; it is copied to ForeColor only once,
    ''' in OnHandleCreated.
    ''' </summary>
    Private color_ As Color = Color.White
    Public Property TxtColor() As Color
        Get
            Return color_
        End Get
        Set(ByVal VaL As Color)
            color_ = VaL
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Floor that OnSizeChanged enforces on Height.
    ''' </summary>
    Private MinimumHeight_ As Integer = 18
    ''' <summary>
    ''' Returns the current Height, not the floor in MinimumHeight_; OnSizeChanged compares the two.
    ''' </summary>
    Public ReadOnly Property MinimumHeight() As Integer
        Get
            Return Height
        End Get
    End Property
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        State = MouseStates.Over
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        State = MouseStates.None
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        State = MouseStates.Down
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub
    ''' <summary>
    ''' Release goes back to Over, not None; None comes only from OnMouseLeave.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        State = MouseStates.Over
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub
    ''' <summary>
    ''' Address opened by a press in link mode; the drawn text still comes from Text, not from
    ''' Link_.
    ''' </summary>
    Private Link_ As String
    Public Property Link() As String
        Get
            Return Link_
        End Get
        Set(ByVal value As String)
            Link_ = value
            Invalidate()
        End Set
    End Property
    Private IsLink_ As Boolean

    Public Property IsLink() As Boolean
        Get
            Return IsLink_
        End Get
        Set(ByVal value As Boolean)
            IsLink_ = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Runs once the window handle exists, so Parent must already be set: BackColor copies
    ''' Parent.BackColor, and a Nothing parent raises NullReferenceException. Font is replaced here
    ''' with 8.5-point Microsoft Sans Serif, so a Font set earlier does not survive handle creation.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        DoubleBuffered = True
        BackColor = Parent.BackColor
        ForeColor = color_
        Font = New Font("Microsoft Sans Serif", 8.5F)
        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' Example: setting Height to 10 makes MinimumHeight 10, which is below 18, so Height
        ' becomes 18. That raises SizeChanged again, and the second check passes.
        If MinimumHeight < MinimumHeight_ Then Height = MinimumHeight_
        MyBase.OnSizeChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim G As Graphics = e.Graphics
        G.Clear(Color.Transparent)
        Dim Base As New Rectangle(0, 0, Width, Height)
        ' Fills the whole client area with Draw.TabBGTexture, the same brush Theme uses below its
        ' title bar.
        G.FillRectangle(Draw.TabBGTexture, Base)

        Dim LinkBrush As New SolidBrush(Color.FromArgb(0, 191, 255))

        Select Case IsLink_
            Case False
                ' Plain mode sizes the control to the measured text. Width takes sz.Width, a
                ' Single converted to Integer, and ResizeRedraw then causes another paint; the
                ' repaints stop once the width no longer changes.
                Dim sz As SizeF = e.Graphics.MeasureString(Text, Font)
                Width = sz.Width
                ' Vertical offset is half the measured height minus 5; for example, a 14-pixel
                ' line height gives y = 2.
                Dim pt As Point = New Point(1, (sz.Height / 2) - 5)
                If MouseEven_ = True Then
                    ' Only Over changes the colour; None and Down both draw in color_.
                    Select Case State
                        Case MouseStates.None
                            G.DrawString(Text, Font, New SolidBrush(color_), pt)
                        Case MouseStates.Over
                            G.DrawString(Text, Font, New SolidBrush(Color.FromArgb(0, 192, 255)), pt)
                        Case MouseStates.Down
                            G.DrawString(Text, Font, New SolidBrush(color_), pt)
                    End Select
                Else
                    G.DrawString(Text, Font, New SolidBrush(color_), pt)
                End If

            Case True
                ' Link mode keeps the current Width and lays the text into a rectangle 21 pixels
                ' narrower than the control. It uses LinkBrush when idle and red when hovered or
                ' pressed.
                Select Case State
                    Case MouseStates.None
                        G.DrawString(Text, Font, LinkBrush, New Rectangle(0, 0, Width - 21, Height))
                    Case MouseStates.Over
                        ' The hand cursor is set here and in the Down branch; the None branch
                        ' leaves Cursor unchanged.
                        Cursor = Cursors.Hand
                        G.DrawString(Text, Font, Brushes.Red, New Rectangle(0, 0, Width - 21, Height))
                    Case MouseStates.Down
                        Cursor = Cursors.Hand
                        G.DrawString(Text, Font, Brushes.Red, New Rectangle(0, 0, Width - 21, Height))
                        ' Runs during painting in the Down state. The state then turns to Over, which
                        ' looks the same, so later repaints while pressed do not open Link_ again.
                        ' Blank or whitespace links are skipped.
                        ' Mono on Linux fails to open an address itself (its shell execute never reaches
                        ' xdg-open), so there the address is handed to xdg-open, as http:// when it has no
                        ' scheme (xdg-open takes "www." text for a file name, where Windows' shell opens it).
                        If Not String.IsNullOrWhiteSpace(Link_) Then
                            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", If(Link_.Contains(":"), Link_, "http://" & Link_)) Else Process.Start(Link_)
                            State = MouseStates.Over
                        End If
                End Select
        End Select

    End Sub

End Class
