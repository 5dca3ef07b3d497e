''' <summary>
''' Text box of the dark control set. The form gives it its colours.
''' </summary>
Class RichTextBoxX
    Inherits RichTextBox
End Class
