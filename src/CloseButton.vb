Imports System.Drawing.Drawing2D
''' <summary>
''' Draws a filled circle whose gradient reports a Boolean status: lime green when ConnectionStatus
''' is True, red when False. The circle is inscribed in the client rectangle, so a control that is
''' not square shows an ellipse.
''' </summary>
Class XCercle
    Inherits Control

    ''' <summary>
    ''' Returns the current Height, so the value always matches the control's present height rather
    ''' than a fixed lower bound.
    ''' </summary>
    Public ReadOnly Property MinimumHeight() As Integer
        Get
            Return Height
        End Get
    End Property

    ''' <summary>
    ''' Starts True, so a new control paints green until the property is set False.
    ''' </summary>
    Private ConnectionStatus_ As Boolean = True
    Public Property ConnectionStatus() As Boolean
        Get
            Return ConnectionStatus_
        End Get
        Set(ByVal value As Boolean)
            ConnectionStatus_ = value
            ' Invalidate queues a repaint, so the colour changes right away instead of waiting for
            ' some unrelated redraw.
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Styles, colours, font and text are applied when the window handle is created, so values
    ''' assigned before that moment, such as designer settings, are replaced by these.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.AllPaintingInWmPaint _
        Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        DoubleBuffered = True
        BackColor = Color.FromArgb(40, 40, 40)
        ForeColor = Color.White
        Font = New Font("Microsoft Sans Serif", 8.5)
        Text = "About Description"

        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        With e.Graphics
            .SmoothingMode = SmoothingMode.HighQuality
            ' Clear fills the whole surface dark grey first, so the area outside the circle shows
            ' this colour whatever BackColor holds.
            .Clear(Color.FromArgb(40, 40, 40))


            Dim CircleBrush As LinearGradientBrush
            If ConnectionStatus Then
                ' The gradient runs at 30 degrees from WhiteSmoke to the status colour across the
                ' full bounds, giving a pale highlight on one side of the circle.
                CircleBrush = New LinearGradientBrush( _
                    New Rectangle(0, 0, Width - 1, Height - 1), Color.WhiteSmoke, Color.LimeGreen, 30)
            Else
                CircleBrush = New LinearGradientBrush( _
                New Rectangle(0, 0, Width - 1, Height - 1), Color.WhiteSmoke, Color.Red, 30)
            End If

            ' Start angle 1 with a 360 degree sweep covers the whole ellipse. Width - 1 and Height
            ' - 1 keep the right and bottom edges inside the client area so the outline is not
            ' clipped.
            .FillPie(CircleBrush, New Rectangle(0, 0, Width - 1, Height - 1), 1, 360)
            .DrawArc(Pens.Gray, New Rectangle(0, 0, Width - 1, Height - 1), 1, 360)

        End With
        ' The base OnPaint runs after the custom drawing, so Paint event handlers draw on top of
        ' the circle.
        MyBase.OnPaint(e)
    End Sub

End Class

''' <summary>
''' A StatusStrip that only changes its look: double buffering, dark background, white text and
''' font, all set once the handle exists. Item rendering is left to the base class.
''' </summary>
Class StatusStripX
    Inherits StatusStrip

    Sub New()

    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or _
        ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or _
        ControlStyles.SupportsTransparentBackColor, True)
        DoubleBuffered = True

        BackColor = Color.FromArgb(40, 40, 40)
        ForeColor = Color.White

        Font = New Font("Microsoft Sans Serif", 8.5)
        Text = "StatusStripX"

        MyBase.OnHandleCreated(e)
    End Sub

End Class

''' <summary>
''' A dark ContextMenuStrip whose menu colours come from ColorTable through a professional renderer.
''' </summary>
Class ContextMenuStripX
    Inherits ContextMenuStrip

    Private _FontColour As Color = Color.FromArgb(55, 255, 255)
    Public Property FontColour() As Color
        Get
            Return _FontColour
        End Get
        Set(ByVal value As Color)
            _FontColour = value
        End Set
    End Property


    Sub New()

    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or _
        ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or _
        ControlStyles.SupportsTransparentBackColor, True)
        DoubleBuffered = True

        BackColor = Color.FromArgb(40, 40, 40)
        ForeColor = Color.White

        Font = New Font("Microsoft Sans Serif", 8.5)
        Text = "ContextMenuStripX"


        ' The renderer reads every colour from ColorTable, so backgrounds and margins become dark
        ' grey. Because it is set at handle creation, it replaces any renderer assigned earlier.
        Me.Renderer = New ToolStripProfessionalRenderer(New ColorTable)
        ' The check and image margins are hidden.
        Me.ShowCheckMargin = False
        Me.ShowImageMargin = False

        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        With e.Graphics
            ' The ClearType hint is set on the Graphics before the base paint runs.
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        End With
        MyBase.OnPaint(e)
    End Sub
End Class

''' <summary>
''' Colour table for the professional renderer. Most overrides return one dark grey, so the menu
''' background, margins and check areas blend together; the border, separators and selected item get
''' their own colours.
''' </summary>
Class ColorTable
    Inherits ProfessionalColorTable

    ''' <summary>
    ''' Single colour shared by most overrides; changing it retints all of them at once.
    ''' </summary>
    Private BackColor As Color = Color.FromArgb(40, 40, 40)

    Public Overrides ReadOnly Property ButtonSelectedBorder As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property CheckBackground As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property CheckPressedBackground As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property CheckSelectedBackground As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
        Get
            Return BackColor
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
        Get
            Return BackColor
        End Get
    End Property

    ''' <summary>
    ''' LightGray gives the menu outline contrast against the dark background.
    ''' </summary>
    Public Overrides ReadOnly Property MenuBorder As Color
        Get
            Return Color.LightGray
        End Get
    End Property

    Public Overrides ReadOnly Property MenuItemBorder As Color
        Get
            Return BackColor
        End Get
    End Property

    ''' <summary>
    ''' The selected item is slightly lighter than the dark background, so hovering shows up while
    ''' MenuItemBorder still blends in.
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelected As Color
        Get
            Return Color.FromArgb(65, 65, 65)
        End Get
    End Property

    ''' <summary>
    ''' Separators use the same LightGray as the border.
    ''' </summary>
    Public Overrides ReadOnly Property SeparatorDark As Color
        Get
            Return Color.LightGray
        End Get
    End Property

    Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
        Get
            Return BackColor
        End Get
    End Property
End Class

''' <summary>
''' A two-state toggle. A mouse press flips On_Off and raises CheckedChanged. ON paints a blue
''' gradient with the knob on the right; OFF paints a texture with a grey knob on the left.
''' </summary>
Class OnOff
    Inherits Control

    ''' <summary>
    ''' Raised only from a mouse press, not when On_Off is assigned in code.
    ''' </summary>
    Public Event CheckedChanged(ByVal sender As Object)

    Private OnOff_ As Boolean
    Public Property On_Off() As Boolean
        Get
            Return OnOff_
        End Get
        Set(ByVal value As Boolean)
            OnOff_ = value
            Invalidate()
        End Set
    End Property

    Sub New()
        ' Styles are set in the constructor, so they are active before the first paint.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)

        ' The 17 pixel height fits the fixed 10 pixel knob drawn at y 3, leaving room below it
        ' inside the border at y 16.
        Size = New Size(40, 17)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base OnPaint runs first here, so anything a Paint handler draws is wiped by the
        ' Clear that follows.
        MyBase.OnPaint(e)

        With e.Graphics
            .SmoothingMode = SmoothingMode.HighQuality
            .Clear(Color.FromArgb(40, 40, 40))

            Dim BorderColour As New SolidBrush(Color.FromArgb(0, 191, 255))

            If On_Off Then
                ' A 90 degree gradient runs vertically from a dark blue to a mid blue over the
                ' client rectangle.
                Dim ON_Gradient As LinearGradientBrush = New LinearGradientBrush(New Rectangle(0, 0, _
                                                Width, Height), Color.FromArgb(10, 30, 50), _
                                                  Color.FromArgb(5, 80, 140), 90S)
                .FillRectangle(ON_Gradient, New Rectangle(0, 0, Width - 1, Height - 1))

                ' Circle
                Dim CircleRectangle As New Rectangle(Width - 14, 3, 10, 10)
                ' The knob is placed from the right edge: with the default width 40 it spans x 26
                ' to 36, just inside the border at x 39.
                Dim CircleGradient As LinearGradientBrush = New LinearGradientBrush(CircleRectangle, _
                                                       Color.FromArgb(0, 191, 255), _
                                                         Color.FromArgb(15, 150, 220), 90S)
                .FillEllipse(CircleGradient, CircleRectangle)

                ' String
                Dim LPString As Integer
                ' Centres the text vertically. The Double result is rounded into an Integer. For
                ' example, Height 17 gives 8; if the text measures 13 high, 8 - 6.5 = 1.5, which
                ' rounds to 2.
                LPString = (Height - 1) / 2 - .MeasureString("ON", New Font("Arial", 8)).Height / 2

                ' Color
                .DrawString("ON", New Font("Arial", 8), _
                            New SolidBrush(Color.FromArgb(180, 180, 180)), _
                            New Point(1, LPString))

                ' Border
                .DrawRectangle(New Pen(BorderColour), New Rectangle(0, 0, Width - 1, Height - 1))
            Else
                ' The OFF face uses the Draw.TabBGTexture brush instead of a gradient.
                .FillRectangle(Draw.TabBGTexture, New Rectangle(0, 0, Width - 1, Height - 1))

                ' Circle
                Dim CircleRectangle As New Rectangle(3, 3, 10, 10)
                ' The grey knob sits at the left, x 3, mirroring the ON position.
                Dim CircleGradient As LinearGradientBrush = New LinearGradientBrush(CircleRectangle, _
                                                        Color.FromArgb(150, 150, 150), _
                                                         Color.FromArgb(120, 120, 120), 90S)
                .FillEllipse(CircleGradient, CircleRectangle)

                ' String
                Dim LPString As Integer
                ' Same centring as the ON branch. The OFF text starts at x 12, after the knob,
                ' while ON text starts at x 1 because its knob is on the right.
                LPString = (Height - 1) / 2 - .MeasureString("OFF", New Font("Arial", 8)).Height / 2

                ' Color
                .DrawString("OFF", New Font("Arial", 8), _
                            New SolidBrush(Color.FromArgb(180, 180, 180)), _
                            New Point(12, LPString))

                ' Border
                .DrawRectangle(Pens.WhiteSmoke, New Rectangle(0, 0, Width - 1, Height - 1))
            End If
        End With
    End Sub
 
    ''' <summary>
    ''' Any mouse button flips the state, since the button is not checked. Going through the On_Off
    ''' setter also invalidates the control.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        If On_Off Then
            On_Off = False
        Else
            On_Off = True
        End If

        RaiseEvent CheckedChanged(Me)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Builds a closed rounded-rectangle path from four corner arcs in clockwise order. Each arc
    ''' box is slope * 2 wide, and CloseAllFigures joins the arcs with straight edges. For example,
    ''' Rect (0,0,40,17) with slope 4 places the top-right arc box at x 32.
    ''' </summary>
    Private Function RoundRect(ByVal Rect As Rectangle, ByVal slope As Integer) As GraphicsPath
        Dim GP_Diameter As Integer
        Dim GP As New GraphicsPath
        GP_Diameter = slope * 2

        ' Corners
        GP.AddArc(New Rectangle(Rect.X, Rect.Y, GP_Diameter, GP_Diameter), -180, 90)
        GP.AddArc(New Rectangle(Rect.Width - GP_Diameter + Rect.X, _
                                Rect.Y, GP_Diameter, GP_Diameter), -90, 90)
        GP.AddArc(New Rectangle(Rect.Width - GP_Diameter + Rect.X, Rect.Height - GP_Diameter + Rect.Y, _
                                GP_Diameter, GP_Diameter), 0, 90)
        GP.AddArc(New Rectangle(Rect.X, Rect.Height - GP_Diameter + Rect.Y, _
                                GP_Diameter, GP_Diameter), 90, 90)
        GP.CloseAllFigures()

        Return GP
    End Function

End Class

''' <summary>
''' A close button drawn as a single Marlett glyph whose colour and size follow the mouse state.
''' After a click, the next paint either ends the process or closes the containing form, depending
''' on CloseApp.
''' </summary>
Class CloseButton
    Inherits Control

    ''' <summary>
    ''' Set by the mouse overrides, each of which invalidates; OnPaint picks the glyph's colour and
    ''' size from it.
    ''' </summary>
    Private State As MouseStates

    ''' <summary>
    ''' Defaults to True, so a click ends the application unless this is set False.
    ''' </summary>
    Private Close_ As Boolean = True
    Public Property CloseApp() As Boolean
        Get
            Return Close_
        End Get
        Set(ByVal value As Boolean)
            Close_ = value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property MinimumHeight() As Integer
        Get
            Return Height
        End Get
    End Property

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        State = MouseStates.Over
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        State = MouseStates.None
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ' The Down case draws the glyph at 13 points instead of 12, as feedback while the button
        ' is held.
        State = MouseStates.Down
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' A left-button release marks the click. The Click event itself is raised once, by the base
    ''' click handling through OnClick.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        ' On release the look returns to the hover state rather than None.
        State = MouseStates.Over
        Invalidate()
        If e.Button = MouseButtons.Left Then Clicked_ = True
        MyBase.OnMouseUp(e)
    End Sub

    ''' <summary>
    ''' Flag shared by the mouse handlers, OnPaint and the clicked property. Only the form-closing
    ''' branch in OnPaint resets it, apart from the property setter.
    ''' </summary>
    Private Clicked_ As Boolean = False
    Protected Overrides Sub OnClick(e As EventArgs)
        Clicked_ = True
        MyBase.OnClick(e)
    End Sub

    ''' <summary>
    ''' Lets outside code read or clear the flag. Setting it True does not invalidate, so the close
    ''' action waits for the next paint.
    ''' </summary>
    Public Property clicked As Boolean
        Get
            Return Clicked_
        End Get
        Set(ByVal value As Boolean)
            Clicked_ = value
        End Set
    End Property

    Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        DoubleBuffered = True
        BackColor = Color.FromArgb(40, 120, 255)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        With e.Graphics
            .SmoothingMode = SmoothingMode.HighQuality
            .Clear(Color.FromArgb(40, 40, 40))

            ' The Draw.InnerTexture brush covers the cleared background before the glyph is drawn
            ' on top.
            .FillRectangle(Draw.InnerTexture, New Rectangle(0, 0, Width - 1, Height - 1))

            ' State
            Select Case State
                ' The glyph is placed at Width - 20, so it stays anchored to the right edge; a
                ' control 20 pixels wide draws it at x 0.
                Case MouseStates.Over
                    ' Text
                    .DrawString("r", New Font("Marlett", 12, FontStyle.Bold), _
                                New SolidBrush(Color.Tomato), _
                                New Point(Width - 20, 0))

                Case MouseStates.Down
                    ' Text
                    .DrawString("r", New Font("Marlett", 13, FontStyle.Bold), _
                                New SolidBrush(Color.Tomato), _
                                New Point(Width - 20, 0))

                Case MouseStates.None
                    ' Text
                    .DrawString("r", New Font("Marlett", 12, FontStyle.Bold), _
                                New SolidBrush(Color.WhiteSmoke), _
                                New Point(Width - 20, 0))
            End Select
        End With

        ' Click
        If Clicked_ Then
            ' The click is acted on here, during painting, not in OnClick. OnMouseUp sets Clicked_
            ' and OnClick, and the Invalidate queued there produces this paint. When CloseApp is
            ' True, End stops the whole process at once. Otherwise only the form that holds the
            ' button is closed.
            If Close_ = True Then
                End
            Else
                ' FindForm gives the form holding the button. The flag is then reset so later
                ' paints do not close it again; the End branch needs no reset because the process
                ' stops.
                FindForm().Close()
                Clicked_ = False
            End If
        End If
    End Sub

End Class
