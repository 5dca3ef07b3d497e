''' <summary>
''' Colour swatch of the dark control set. SetColor is painted over the whole control.
''' </summary>
Class ColorX
    Inherits Control

    Private SetColor_ As Color = Color.WhiteSmoke
    Public Property SetColor() As Color
        Get
            Return SetColor_
        End Get
        Set(ByVal value As Color)
            SetColor_ = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        e.Graphics.FillRectangle(New SolidBrush(SetColor_), ClientRectangle)
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        MyBase.OnPaint(e)
    End Sub
End Class
