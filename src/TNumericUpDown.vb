''' <summary>
''' Number box of the dark control set. It shows Value, and accepts the transparent BackColor that
''' the designer gives it.
''' </summary>
Class TNumericUpDown
    Inherits Control

    Public Property Minimum As Long
    Public Property Maximum As Long

    Private Value_ As Long
    Public Property Value() As Long
        Get
            Return Value_
        End Get
        Set(ByVal value As Long)
            Value_ = value
            Invalidate()
        End Set
    End Property

    Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(30, 30, 30)), ClientRectangle)
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        e.Graphics.DrawString(Value_.ToString(), Font, New SolidBrush(ForeColor), 3, 3)
        MyBase.OnPaint(e)
    End Sub
End Class
