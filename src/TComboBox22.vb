''' <summary>
''' Owner-drawn combo box of the dark control set. An item whose index is in ExcludedList is drawn
''' greyed.
''' </summary>
Class TComboBox22
    Inherits ComboBox

    Public Property ExcludedList As New List(Of Integer)

    Sub New()
        ForeColor = Color.White
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub
        Dim TextColor As Color = ForeColor
        If ExcludedList.Contains(e.Index) Then TextColor = Color.Gray
        e.Graphics.DrawString(GetItemText(Items(e.Index)), Font, New SolidBrush(TextColor), e.Bounds)
        MyBase.OnDrawItem(e)
    End Sub
End Class
