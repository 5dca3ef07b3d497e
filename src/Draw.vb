''' <summary>
''' Noise textures shared by the dark controls. Each brush tiles a small bitmap whose pixels are
''' picked at random from the given colours.
''' </summary>
Module Draw
    Private ReadOnly Rnd As New Random
    Public ReadOnly TabBGTexture As TextureBrush = NoiseBrush(New Color() {Color.FromArgb(55, 51, 48), Color.FromArgb(57, 53, 50), Color.FromArgb(53, 49, 46)})
    Public ReadOnly InnerTexture As TextureBrush = NoiseBrush(New Color() {Color.FromArgb(45, 41, 37), Color.FromArgb(47, 43, 39), Color.FromArgb(43, 39, 35)})

    Function NoiseBrush(ByVal Colors As Color()) As TextureBrush
        Dim B As New Bitmap(32, 32)
        For X As Integer = 0 To B.Width - 1
            For Y As Integer = 0 To B.Height - 1
                B.SetPixel(X, Y, Colors(Rnd.Next(Colors.Length)))
            Next
        Next
        Return New TextureBrush(B)
    End Function
End Module
