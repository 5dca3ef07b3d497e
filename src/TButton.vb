' Draws a flat dark button with a gradient, a coloured accent line and a black border. It shows
' either centred text or an image placed left, centre or right. The mouse overrides keep State as
' None, Over or Down and repaint, and OnPaint chooses the gradient direction and accent line from
' State. Click is raised only by a left-button release in OnMouseUp and by PerformClick, because
' OnClick is overridden to do nothing. The MouseStates enum, shared with LabelX, is declared at
' the end.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class TButton : Inherits Control

#Region "Control"
    Private State As MouseStates
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        State = MouseStates.Over : Invalidate() : MyBase.OnMouseEnter(e) : End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        State = MouseStates.None : Invalidate() : MyBase.OnMouseLeave(e) : End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        State = MouseStates.Down : Invalidate() : MyBase.OnMouseDown(e) : End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Release returns to Over and, for the left button only, raises Click through the base
        ' OnClick with Nothing as its EventArgs, so Click handlers receive e = Nothing.
        State = MouseStates.Over : Invalidate() : If e.Button = Windows.Forms.MouseButtons.Left Then : MyBase.OnClick(Nothing) : End If : MyBase.OnMouseUp(e) : End Sub
    ''' <summary>
    ''' Left empty, so the framework's own click handling raises nothing; Click is raised by the
    ''' base OnClick calls in OnMouseUp and PerformClick.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
    End Sub
#End Region

    ''' <summary>
    ''' Colour of the accent line drawn along the bottom in the None state.
    ''' </summary>
    Private TopColor_ As Color = Color.DodgerBlue
    Public Property TopColor() As Color
        Get
            Return TopColor_
        End Get
        Set(ByVal value As Color)
            TopColor_ = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Colour of the accent line drawn along the top in the Over and Down states.
    ''' </summary>
    Private BottomColor_ As Color = Color.Brown
    Public Property BottomColor() As Color
        Get
            Return BottomColor_
        End Get
        Set(ByVal value As Color)
            BottomColor_ = value
            Invalidate()
        End Set
    End Property

    Public Enum ImageAlignments
        Left = 0
        Center = 1
        Right = 2
    End Enum
    Private _ImageAlignment As ImageAlignments = ImageAlignments.Left
    Public Property ImageAlignment() As ImageAlignments
        Get
            Return _ImageAlignment
        End Get
        Set(ByVal value As ImageAlignments)
            _ImageAlignment = value
            Invalidate()
        End Set
    End Property
    Private _Image As Image
    Public Property Image() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Image size for Left and Right alignment; Center ignores it. It starts at 0 by 0, so an image
    ''' in those alignments draws with no size until this is set.
    ''' </summary>
    Private ImageSize_ As Size
    Public Property ImageSize() As Size
        Get
            Return ImageSize_
        End Get
        Set(ByVal value As Size)
            ImageSize_ = value
            Invalidate()
        End Set
    End Property

    Sub New()
        Size = New Size(120, 31)
        DoubleBuffered = True
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        BackColor = Color.Transparent
        Font = New System.Drawing.Font("Segoe UI", 9.0F, FontStyle.Regular)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' None and Over share a gradient that is lighter at the top; Down swaps the two colours.
        Dim GradTop As Color = Color.FromArgb(61, 61, 61)
        Dim GradBottom As Color = Color.FromArgb(49, 49, 49)
        e.Graphics.Clear(Color.FromArgb(102, 102, 102))

        Dim TextBrush As Brush = Brushes.White
        ' Text turns gray when the control is disabled; the background still follows State.
        If Enabled = False Then TextBrush = Brushes.Gray

        Dim Rect As New Rectangle(0, 0, Width, Height)
        Select Case State
            Case MouseStates.None
                Dim Brush As New Drawing2D.LinearGradientBrush(Rect, GradTop, GradBottom, 90.0F)
                e.Graphics.FillRectangle(Brush, Rect)
                e.Graphics.DrawLine(New Pen(TopColor_), 1, Height - 2, Width - 1, Height - 2)
            Case MouseStates.Over
                Dim Brush As New Drawing2D.LinearGradientBrush(Rect, GradTop, GradBottom, 90.0F)
                e.Graphics.FillRectangle(Brush, Rect)
                e.Graphics.DrawLine(New Pen(BottomColor_), 1, 1, Width - 1, 1)
            Case MouseStates.Down
                Dim Brush As New Drawing2D.LinearGradientBrush(Rect, GradBottom, GradTop, 90.0F)
                e.Graphics.FillRectangle(Brush, Rect)
                e.Graphics.DrawLine(New Pen(BottomColor_), 1, 1, Width - 1, 1)
        End Select
        ' Outer 1-pixel black border; subtracting 1 from the width and height keeps the right and
        ' bottom edges inside the client area.
        e.Graphics.DrawRectangle(Pens.Black, ClientRectangle.X, ClientRectangle.Y, ClientRectangle.Width - 1, ClientRectangle.Height - 1)
        e.Graphics.DrawRectangle(Pens.Transparent, ClientRectangle.X + 1, ClientRectangle.Y + 1, ClientRectangle.Width - 3, ClientRectangle.Height - 3)

        If IsNothing(_Image) Then
            ' Without an image, the text is centred with ellipsis trimming in a rectangle inset 3
            ' pixels from the left and 2 from the top.
            e.Graphics.DrawString(Text, Font, TextBrush, New Rectangle(3, 2, Width - 7, Height - 5), New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter})
        Else
            e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            Select Case _ImageAlignment
                Case ImageAlignments.Left
                    ' Image vertically centred at x = 5. Example with the default 120 by 31 size
                    ' and a 16 by 16 ImageSize: y = 15.5 - 8 = 7.5, which rounds to 8 as an
                    ' Integer. The text then starts at 5 + 16 + 6 = 27 with width 120 - 16 - 22 =
                    ' 82.
                    Dim X As New Rectangle(5, (Height / 2) - (ImageSize_.Height / 2), ImageSize_.Width, ImageSize_.Height)
                    e.Graphics.DrawImage(_Image, X)
                    e.Graphics.DrawString(Text, Font, TextBrush, New Rectangle(X.X + X.Width + 6, 2, Width - X.Width - 22, Height - 5), New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter})
                Case ImageAlignments.Center
                    ' Square image of side Height - 13, centred horizontally, with no text drawn.
                    ' For 120 by 31 the side is 18, and x = 59.5 - 9 = 50.5, which rounds to even
                    ' as 50; y is 6.
                    Dim X As New Rectangle((Width - 1) / 2 - (Height - 13) / 2, 6, Height - 13, Height - 13)
                    e.Graphics.DrawImage(_Image, X)
                Case ImageAlignments.Right
                    ' Image placed Height - 13 pixels left of the right edge, for example 120 - 31
                    ' + 13 = 102. The text goes at the left in a box Text.Length * 6 + 10 wide,
                    ' which is 34 for four characters.
                    Dim X As New Rectangle((Width - Height) + 13, 6, ImageSize_.Width, ImageSize_.Height)
                    e.Graphics.DrawImage(_Image, X)
                    e.Graphics.DrawString(Text, Font, TextBrush, New Rectangle(1, 1, (Text.Length * 6) + 10, Height - 5), New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter})
            End Select
        End If

        ' The base OnPaint runs last, so Paint event handlers draw on top of the button.
        MyBase.OnPaint(e)
    End Sub

    Public Sub PerformClick()
        MyBase.OnClick(Nothing)
    End Sub
End Class

''' <summary>
''' Pointer states used by TButton and LabelX; None is 0, so a new control starts there.
''' </summary>
Enum MouseStates
    None = 0
    Over = 1
    Down = 2
End Enum
