''' <summary>
''' Holds a percent value and maps four colour ids to green shades, on a dark background with bold
''' 7-point Verdana. Setting percent stores any integer without a range check and requests a
''' repaint.
''' </summary>
Class Signal
    Inherits Control

    Private percent_ As Integer = 100
    Public Property percent() As Integer
        Get
            Return percent_
        End Get
        Set(ByVal Value As Integer)
            percent_ = Value
            Invalidate()
        End Set
    End Property

    Sub New()
        MyBase.New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        BackColor = Color.FromArgb(40, 40, 40)
        Font = New Font("Verdana", 7, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Empty override, so the base class does not fill BackColor before painting.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(pevent As PaintEventArgs) ' do nothing
    End Sub

    ''' <summary>
    ''' Ids 0, 8, 16 and 24 give greens whose red part falls from 189 to 52. Any other id falls
    ''' through and returns the default Color, Color.Empty.
    ''' </summary>
    Protected Function SetColor(ColorId As Integer) As Color
        Select Case ColorId
            Case 0
                Return Color.FromArgb(189, 235, 52)
            Case 8
                Return Color.FromArgb(156, 235, 52)
            Case 16
                Return Color.FromArgb(119, 235, 52)
            Case 24
                Return Color.FromArgb(52, 235, 73)
        End Select
    End Function

End Class
